/*
 * Declares the ticket jobs: fetch a ticket or its short view by id, rewrite a ticket's text, list
 * the actions for a ticket in a shift, and build a ticket's report or the report behind a clicked
 * hyperlink.
 */
namespace Torvozo.CashDeskServices
{
    /// <summary>
    /// Ticket provider: implemented by TicketService (the base for real providers) and TicketServiceManager.
    /// </summary>
    public interface ITicketService
    {
        Torvozo.CashDeskServices.TicketView GetTicket(Torvozo.Services.LoginView login, string ticketId);
        Torvozo.Services.ShortView GetTicketShortView(Torvozo.Services.LoginView login, string ticketId);
        /// <summary>
        /// Providers change the passed view in place (DeskTickets sets its text), and the returned
        /// ValidationView only reports the outcome.
        /// </summary>
        Torvozo.Services.ValidationView SetTicketStringRepresentations(Torvozo.Services.LoginView login, Torvozo.CashDeskServices.TicketView ticketView);
        Torvozo.Services.TransactionActionView[] GetTicketActions(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.CashDeskServices.TicketView ticket);
        CrystalDecisions.CrystalReports.Engine.ReportDocument GetTicketReport(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.TicketView ticket);
        CrystalDecisions.CrystalReports.Engine.ReportDocument GetLinkedReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, TorvoZo.Windows.Forms.HyperLinkClickEventArgs e);
    }
}
