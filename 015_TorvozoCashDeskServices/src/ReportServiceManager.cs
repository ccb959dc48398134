/*
 * A single shared ReportServiceManager that implements IReportService by forwarding each call to
 * ServicesHelper.CallMethod together with its list of registered IReportService implementations.
 * Implementations are added to RegisteredServices before calls are made through MyInstance. Each
 * method packs its parameters into an object array, passes it with the method being run, and casts
 * the helper's object result back to the interface's return type.
 */
using System.Collections.Generic;
using Torvozo.Helpers;
using Torvozo.Services;
using System.Reflection;
using CrystalDecisions.CrystalReports.Engine;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public sealed class ReportServiceManager : Torvozo.CashDeskServices.IReportService
    {
        private static Torvozo.CashDeskServices.ReportServiceManager _myInstance;

        private System.Collections.Generic.List<Torvozo.CashDeskServices.IReportService> _registeredServices;

        private ReportServiceManager()
        {
        }

        public static Torvozo.CashDeskServices.ReportServiceManager MyInstance
        {
            get
            {
                // The manager is built on first access and reused after that; the private
                // constructor keeps this the only instance.
                if (_myInstance == null)
                {
                    _myInstance = new Torvozo.CashDeskServices.ReportServiceManager();
                }
                return _myInstance;
            }
        }

        public System.Collections.Generic.List<Torvozo.CashDeskServices.IReportService> RegisteredServices
        {
            get
            {
                // The list is created empty on first use, so adding to RegisteredServices before
                // any call works and the getter never yields null.
                if (_registeredServices == null)
                {
                    _registeredServices = new System.Collections.Generic.List<Torvozo.CashDeskServices.IReportService>();
                }
                return _registeredServices;
            }
        }

	    #region IReportService Members

        public Torvozo.Services.ReportView[] GetReports(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportTypeEnum reportType)
        {
            // The elements follow the parameter order of GetReports, which is the same order as
            // the MethodBase passed alongside them.
            object[] arguments = { login, shift, reportType };
            // Casting to ReportView[] passes a null result through as null, and throws
            // InvalidCastException if the helper returns an object of another type.
            return (Torvozo.Services.ReportView[])Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.AttributeTypeView[] GetReportAttributeTypes(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report)
        {
            object[] arguments = { login, shift, report };
            // Only the login, shift and report are sent; the result is cast to AttributeTypeView[]
            // under the same cast rules as GetReports.
            return (Torvozo.Services.AttributeTypeView[])Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public CrystalDecisions.CrystalReports.Engine.ReportDocument GetReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report, Torvozo.Services.AttributeView[] attributes)
        {
            object[] arguments = { login, shift, report, attributes };
            // GetCurrentMethod hands the helper the MethodBase of this four-parameter overload,
            // kept distinct from the five-parameter one below.
            return (CrystalDecisions.CrystalReports.Engine.ReportDocument)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public CrystalDecisions.CrystalReports.Engine.ReportDocument GetReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report, Torvozo.Services.AttributeView[] attributes, Torvozo.Services.AttributeView[] addressee)
        {
            // The addressee array is added last, matching its position in the parameter list.
            object[] arguments = { login, shift, report, attributes, addressee };
            return (CrystalDecisions.CrystalReports.Engine.ReportDocument)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        #endregion
    }
}
