/*
 * A process-wide TicketServiceManager implementing ITicketService as a dispatcher over a list of
 * registered ITicketService implementations. Each member packs its parameters into an object array
 * in declaration order and hands the array, the list and its own MethodBase to a ServicesHelper
 * method, then casts the object result to the interface's return type. GetTicketActions is the
 * only member that uses ServicesHelper.CallMethodWithUnion instead of CallMethod. Implementations
 * go into RegisteredServices, reached through MyInstance, before any call is made.
 */
using System.Collections.Generic;
using Torvozo.Helpers;
using Torvozo.Services;
using System.Reflection;
using CrystalDecisions.CrystalReports.Engine;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public sealed class TicketServiceManager : Torvozo.CashDeskServices.ITicketService
    {
        private static Torvozo.CashDeskServices.TicketServiceManager _myInstance;

        private System.Collections.Generic.List<Torvozo.CashDeskServices.ITicketService> _registeredServices;

        private TicketServiceManager()
        {
        }

        public static Torvozo.CashDeskServices.TicketServiceManager MyInstance
        {
            get
            {
                // The instance is created on the first read of MyInstance and reused afterwards;
                // the private constructor blocks any other construction.
                if (_myInstance == null)
                {
                    _myInstance = new Torvozo.CashDeskServices.TicketServiceManager();
                }
                return _myInstance;
            }
        }

        public System.Collections.Generic.List<Torvozo.CashDeskServices.ITicketService> RegisteredServices
        {
            get
            {
                // The list is created empty when first read, so it is never null and every caller
                // shares the same one.
                if (_registeredServices == null)
                {
                    _registeredServices = new System.Collections.Generic.List<Torvozo.CashDeskServices.ITicketService>();
                }
                return _registeredServices;
            }
        }

	    #region ITicketService Members

        public Torvozo.CashDeskServices.TicketView GetTicket(Torvozo.Services.LoginView login, string ticketId)
        {
            // The login and ticketId are passed in parameter order, and a null result casts
            // through as a null TicketView.
            object[] arguments = { login, ticketId };
            return (Torvozo.CashDeskServices.TicketView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.ShortView GetTicketShortView(Torvozo.Services.LoginView login, string ticketId)
        {
            object[] arguments = { login, ticketId };
            // This sends the same two arguments as GetTicket, but the MethodBase identifies
            // GetTicketShortView and the result is cast to ShortView.
            return (Torvozo.Services.ShortView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.ValidationView SetTicketStringRepresentations(Torvozo.Services.LoginView login, Torvozo.CashDeskServices.TicketView ticketView)
        {
            object[] arguments = { login, ticketView };
            // The ticketView is passed by reference inside the array, so whatever the helper or
            // the registered services do to it is visible to the caller.
            return (Torvozo.Services.ValidationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }
        public Torvozo.Services.TransactionActionView[] GetTicketActions(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.CashDeskServices.TicketView ticket)
        {
            object[] arguments = { login, shift, ticket };
            // The result is cast to TransactionActionView[]; a result of any other type makes the
            // cast throw InvalidCastException.
            return (Torvozo.Services.TransactionActionView[])Torvozo.Services.ServicesHelper.CallMethodWithUnion(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public CrystalDecisions.CrystalReports.Engine.ReportDocument GetTicketReport(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.TicketView ticket)
        {
            object[] arguments = { login, shift, transaction, ticket };
            // This sends four arguments, with the transaction third, matching the declared order.
            return (CrystalDecisions.CrystalReports.Engine.ReportDocument)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public CrystalDecisions.CrystalReports.Engine.ReportDocument GetLinkedReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, TorvoZo.Windows.Forms.HyperLinkClickEventArgs e)
        {
            object[] arguments = { login, shift, e };
            // The hyperlink event args are forwarded as the third element, unchanged.
            return (CrystalDecisions.CrystalReports.Engine.ReportDocument)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        #endregion
    }
}
