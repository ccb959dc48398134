/*
 * Default ITicketService with no ticket logic. Fetching a ticket or its short view, setting its
 * string representations, listing its transaction actions and producing ticket or link-driven
 * ReportDocuments each report the call through ServicesHelper.TraceMethodNotImplemented when
 * TraceHelper.UseMethodCallTracking is on, then return null. Every method is virtual, letting a
 * subclass replace only what it implements.
 */
using System.Reflection;
using CrystalDecisions.CrystalReports.Engine;
using Torvozo.Helpers;
using Torvozo.Services;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public class TicketService : Torvozo.CashDeskServices.ITicketService
    {
        public virtual Torvozo.CashDeskServices.TicketView GetTicket(Torvozo.Services.LoginView login, string ticketId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            // The ticketId is ignored, so every id yields null.
            return null;
        }

        public virtual Torvozo.Services.ShortView GetTicketShortView(Torvozo.Services.LoginView login, string ticketId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The TicketView that is passed in is left untouched, and null is returned in place of a
        /// ValidationView.
        /// </summary>
        public virtual Torvozo.Services.ValidationView SetTicketStringRepresentations(Torvozo.Services.LoginView login, Torvozo.CashDeskServices.TicketView ticketView)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This returns a null array rather than an empty action list, so callers must check for
        /// null before looping.
        /// </summary>
        public virtual Torvozo.Services.TransactionActionView[] GetTicketActions(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.CashDeskServices.TicketView ticket)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The shift, transaction and ticket are not read, and no ReportDocument is created.
        /// </summary>
        public virtual CrystalDecisions.CrystalReports.Engine.ReportDocument GetTicketReport(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.TicketView ticket)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This receives the HyperLinkClickEventArgs of a clicked link but reads nothing from it;
        /// only an override turns the link into a document.
        /// </summary>
        public virtual CrystalDecisions.CrystalReports.Engine.ReportDocument GetLinkedReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, TorvoZo.Windows.Forms.HyperLinkClickEventArgs e)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }
    }
}
