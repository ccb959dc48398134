/*
 * Default IReportService that produces no reports. Listing reports, listing report attribute types
 * and building a ReportDocument all report the call through
 * ServicesHelper.TraceMethodNotImplemented when TraceHelper.UseMethodCallTracking is on, then
 * return null. The methods are virtual, so a subclass can supply real behaviour one method at a
 * time.
 */
using CrystalDecisions.CrystalReports.Engine;
using Torvozo.Services;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public class ReportService : IReportService
    {
        /// <summary>
        /// This returns a null array rather than an empty one, so callers that loop over the result
        /// need a null check first.
        /// </summary>
        public virtual Torvozo.Services.ReportView[] GetReports(LoginView login, ShiftView shift, Torvozo.Services.ReportTypeEnum reportType)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(
                    System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        public virtual Torvozo.Services.AttributeTypeView[] GetReportAttributeTypes(LoginView login, ShiftView shift, Torvozo.Services.ReportView report)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(
                    System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// Callers receive a null ReportDocument, with nothing built from the report or the
        /// attributes.
        /// </summary>
        public virtual ReportDocument GetReportDocument(LoginView login, ShiftView shift, Torvozo.Services.ReportView report, AttributeView[] attributes)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(
                    System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This overload also takes an addressee attribute array. Because the trace uses
        /// GetCurrentMethod, it names this five-parameter overload and not the four-parameter one.
        /// </summary>
        public virtual ReportDocument GetReportDocument(LoginView login, ShiftView shift, Torvozo.Services.ReportView report, AttributeView[] attributes, AttributeView[] addressee)        
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(
                    System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }
    }
}
