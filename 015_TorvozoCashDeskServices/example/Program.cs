/*
 * Runs four service managers end to end with in-memory providers and prints what each manager
 * answers for each of its jobs. Each manager comes from its MyInstance singleton and gets two
 * providers in a fixed order, and then each of its jobs is called once. The providers override
 * different subsets of the jobs, so the output shows which provider answered, how list answers
 * from several providers are merged, and which jobs neither provider overrides. Show turns any
 * answer into one line of text and recurses into arrays.
 */
using System;
using System.Linq;
using CrystalDecisions.CrystalReports.Engine;
using Torvozo.Services;

namespace Torvozo.CashDeskServices.Example
{
    /// <summary>
    /// Does the host's part: registers two providers with each manager, calls the managers' jobs with
    /// the command line's input (login, ticket id, family id) and prints their combined answers.
    /// Members a provider leaves to its base are traced "not implemented" on the error output.
    /// </summary>
    public static class Program
    {
        public static void Main(string[] args)
        {
            // The command-line arguments are positional and optional: login id, ticket id and
            // family id. With no arguments the run uses cashier, T-1 and F-1.
            LoginView login = new LoginView { Id = args.Length > 0 ? args[0] : "cashier" };
            string ticketId = args.Length > 1 ? args[1] : "T-1";
            string familyId = args.Length > 2 ? args[2] : "F-1";
            ShiftView shift = new ShiftView { Id = "shift-1" };
            // Tracking must be on and a listener attached before the first manager call, or calls
            // into base members are not reported. The true argument makes the console listener
            // write to the error stream.
            Torvozo.Helpers.TraceHelper.UseMethodCallTracking = true;
            System.Diagnostics.Trace.Listeners.Add(new System.Diagnostics.ConsoleTraceListener(true));

            TicketServiceManager tickets = TicketServiceManager.MyInstance;
            // For single answers the first provider with a non-null answer wins, so DeskTickets
            // supplies the ticket and PassTickets the short view and the report.
            tickets.RegisteredServices.Add(new DeskTickets());
            tickets.RegisteredServices.Add(new PassTickets());
            TicketView ticket = tickets.GetTicket(login, ticketId);
            Console.WriteLine("GetTicket: " + Show(ticket));
            Console.WriteLine("GetTicketShortView: " + Show(tickets.GetTicketShortView(login, ticketId)));
            // String concatenation evaluates left to right, so the final Show(ticket) runs after
            // the call and prints the rewritten text "Ticket T-1 (Sold)".
            Console.WriteLine("SetTicketStringRepresentations: " + Show(tickets.SetTicketStringRepresentations(login, ticket)) + ", ticket now " + Show(ticket));
            // Both providers list actions, and the merged answer is Reprint, Refund, Block, with
            // the second Refund dropped as a duplicate id.
            Console.WriteLine("GetTicketActions: " + Show(tickets.GetTicketActions(login, shift, ticket)));
            Console.WriteLine("GetTicketReport: " + Show(tickets.GetTicketReport(login, shift, new TransactionView(), ticket)));
            // Neither provider overrides GetLinkedReportDocument, so only the base implementations
            // handle this call.
            Console.WriteLine("GetLinkedReportDocument: " + Show(tickets.GetLinkedReportDocument(login, shift, new TorvoZo.Windows.Forms.HyperLinkClickEventArgs())));

            ReportServiceManager reports = ReportServiceManager.MyInstance;
            reports.RegisteredServices.Add(new ShiftReports());
            reports.RegisteredServices.Add(new AddresseeReports());
            ReportView[] shiftReports = reports.GetReports(login, shift, ReportTypeEnum.Shift);
            Console.WriteLine("GetReports: " + Show(shiftReports));
            // shiftReports[0] needs a non-empty array, and ShiftReports supplies one report with
            // id "Shift-shift-1". AddresseeReports then answers with the attribute type "Addressee
            // of Shift-shift-1".
            Console.WriteLine("GetReportAttributeTypes: " + Show(reports.GetReportAttributeTypes(login, shift, shiftReports[0])));
            Console.WriteLine("GetReportDocument: " + Show(reports.GetReportDocument(login, shift, shiftReports[0], new AttributeView[0])));
            // The five-argument overload is a separate job: AddresseeReports answers it, while
            // ShiftReports answers the four-argument one.
            Console.WriteLine("GetReportDocument (addressee): " + Show(reports.GetReportDocument(login, shift, shiftReports[0], new AttributeView[0], new AttributeView[0])));

            TraceServiceManager traces = TraceServiceManager.MyInstance;
            traces.RegisteredServices.Add(new FileTrace());
            traces.RegisteredServices.Add(new SupervisorTrace());
            TraceConfigurationView configuration = traces.GetTraceConfiguration();
            Console.WriteLine("GetTraceConfiguration: " + Show(configuration));
            // FileTrace keeps one level for every settings level, and only the id and text change,
            // here to trace-CashDesk.
            Console.WriteLine("GetTraceConfiguration(CashDesk): " + Show(traces.GetTraceConfiguration(SettingsLevelEnum.CashDesk)));
            Console.WriteLine("ValidateTraceConfiguration: " + Show(traces.ValidateTraceConfiguration(configuration)));
            // FileTrace stores the level it is given, and both of its GetTraceConfiguration
            // overloads then report that level.
            Console.WriteLine("SetTraceConfiguration: " + Show(traces.SetTraceConfiguration(configuration)));
            // FileTrace allows the change, but SupervisorTrace refuses any login other than
            // "supervisor". The default login therefore prints "refused (cashier is no
            // supervisor)".
            Console.WriteLine("IsTraceConfigurationModificationAllowed: " + Show(traces.IsTraceConfigurationModificationAllowed(login)));
            byte[] file = traces.GetTraceFileInBytes(login);
            // The default login yields "trace of cashier", which is 16 bytes in UTF-8.
            Console.WriteLine("GetTraceFileInBytes: " + (file == null ? "(none)" : file.Length + " bytes"));
            Console.WriteLine("GetTraceFilePathInHtml: " + Show(traces.GetTraceFilePathInHtml(login)));
            Console.WriteLine("GetEMailBody: " + Show(traces.GetEMailBody(login)));
            Console.WriteLine("ClearTraceData: " + Show(traces.ClearTraceData(login)));

            FamilyServiceManager families = FamilyServiceManager.MyInstance;
            families.RegisteredServices.Add(new SeasonFamilies());
            families.RegisteredServices.Add(new DayFamilies());
            // SeasonFamilies answers null unless the id starts with "S", which leaves the default
            // F-1 to DayFamilies ("Day family F-1"). An id of S-2 would give "Season family S-2".
            Console.WriteLine("GetFamily: " + Show(families.GetFamily(login, familyId)));
        }

        private static string Show(object answer)
        {
            if (answer == null)
            {
                return "(none)";
            }
            // Each element goes through Show itself, so null elements, views and nested arrays
            // inside an array get the same text as single answers.
            if (answer is Array items)
            {
                return "[" + string.Join(", ", items.Cast<object>().Select(Show)) + "]";
            }
            // The specific view types are tested before BaseView, so any of them that derives from
            // BaseView gets its own text rather than just its id and text.
            if (answer is ValidationView validation)
            {
                // For example, IsValid false with the message "x" gives "refused (x)", and a null
                // or empty message adds nothing.
                return (validation.IsValid ? "valid" : "refused") + (string.IsNullOrEmpty(validation.Message) ? "" : " (" + validation.Message + ")");
            }
            if (answer is TraceConfigurationView trace)
            {
                return trace.StringRepresentation + " level " + trace.TraceLevel;
            }
            if (answer is TraceConfigurationValidationView traceValidation)
            {
                return traceValidation.Value.ToString();
            }
            if (answer is BaseView view)
            {
                return view.Id + " \"" + view.StringRepresentation + "\"";
            }
            // Any other answer, such as a ReportDocument, falls back to its ToString.
            return answer.ToString();
        }
    }

    /// <summary>Cash-desk tickets: the ticket itself, its text and its desk actions.</summary>
    public class DeskTickets : TicketService
    {
        public override TicketView GetTicket(LoginView login, string ticketId)
        {
            return new TicketView(ticketId, "Ticket " + ticketId) { SaleStatus = SaleStatusEnum.Sold };
        }

        public override ValidationView SetTicketStringRepresentations(LoginView login, TicketView ticketView)
        {
            // The text includes the sale status that GetTicket set, so a ticket from this provider
            // becomes "Ticket T-1 (Sold)".
            ticketView.StringRepresentation = "Ticket " + ticketView.Id + " (" + ticketView.SaleStatus + ")";
            return new ValidationView { IsValid = true };
        }

        public override TransactionActionView[] GetTicketActions(LoginView login, ShiftView shift, TicketView ticket)
        {
            return new[] { Action("Reprint"), Action("Refund") };
        }

        /// <summary>
        /// PassTickets uses this too. The name becomes both the id and the text, and the manager
        /// drops a repeated action by its id.
        /// </summary>
        internal static TransactionActionView Action(string name)
        {
            return new TransactionActionView { Id = name, StringRepresentation = name };
        }
    }

    /// <summary>Ski-pass tickets: short view, pass actions and reports.</summary>
    public class PassTickets : TicketService
    {
        public override ShortView GetTicketShortView(LoginView login, string ticketId)
        {
            return new ShortView { Id = ticketId, StringRepresentation = "Pass " + ticketId };
        }

        public override TransactionActionView[] GetTicketActions(LoginView login, ShiftView shift, TicketView ticket)
        {
            return new[] { DeskTickets.Action("Refund"), DeskTickets.Action("Block") };
        }

        public override ReportDocument GetTicketReport(LoginView login, ShiftView shift, TransactionView transaction, TicketView ticket)
        {
            return new ReportDocument();
        }
    }

    /// <summary>Shift reports of the login.</summary>
    public class ShiftReports : ReportService
    {
        public override ReportView[] GetReports(LoginView login, ShiftView shift, ReportTypeEnum reportType)
        {
            // The report id joins the report type and the shift id, so Shift with shift-1 gives
            // "Shift-shift-1".
            return new[] { new ReportView { Id = reportType + "-" + shift.Id, StringRepresentation = reportType + " report of " + login.Id } };
        }

        public override ReportDocument GetReportDocument(LoginView login, ShiftView shift, ReportView report, AttributeView[] attributes)
        {
            return new ReportDocument();
        }
    }

    /// <summary>Report attributes and the report sent to an addressee.</summary>
    public class AddresseeReports : ReportService
    {
        public override AttributeTypeView[] GetReportAttributeTypes(LoginView login, ShiftView shift, ReportView report)
        {
            return new[] { new AttributeTypeView { Id = "addressee", StringRepresentation = "Addressee of " + report.Id } };
        }

        public override ReportDocument GetReportDocument(LoginView login, ShiftView shift, ReportView report, AttributeView[] attributes, AttributeView[] addressee)
        {
            return new ReportDocument();
        }
    }

    /// <summary>Trace settings kept in memory by this provider.</summary>
    public class FileTrace : TraceService
    {
        /// <summary>
        /// The level is held per provider instance and starts at Warning. SetTraceConfiguration
        /// replaces it, and both GetTraceConfiguration overloads report it.
        /// </summary>
        private System.Diagnostics.TraceLevel _level = System.Diagnostics.TraceLevel.Warning;

        public override TraceConfigurationView GetTraceConfiguration()
        {
            return new TraceConfigurationView("trace", "File trace", _level);
        }

        public override TraceConfigurationView GetTraceConfiguration(SettingsLevelEnum levelToUpdate)
        {
            return new TraceConfigurationView("trace-" + levelToUpdate, levelToUpdate + " trace", _level);
        }

        public override TraceConfigurationValidationView ValidateTraceConfiguration(TraceConfigurationView traceConfigurationView)
        {
            // Accepts any configuration by returning a new view, whose Value the tests expect to
            // be AllIsOK.
            return new TraceConfigurationValidationView();
        }

        public override ValidationView SetTraceConfiguration(TraceConfigurationView traceConfigurationView)
        {
            // The incoming level becomes the stored level without any check.
            _level = traceConfigurationView.TraceLevel;
            return new ValidationView { IsValid = true, Message = "level " + _level };
        }

        public override ValidationView IsTraceConfigurationModificationAllowed(LoginView login)
        {
            return new ValidationView { IsValid = true };
        }

        public override byte[] GetTraceFileInBytes(LoginView login)
        {
            return System.Text.Encoding.UTF8.GetBytes("trace of " + login.Id);
        }
    }

    /// <summary>Only a supervisor may change the trace; mails and clears it.</summary>
    public class SupervisorTrace : TraceService
    {
        public override ValidationView IsTraceConfigurationModificationAllowed(LoginView login)
        {
            // The comparison with "supervisor" is exact and case-sensitive, and a null login
            // throws here.
            bool supervisor = login.Id == "supervisor";
            return new ValidationView { IsValid = supervisor, Message = supervisor ? null : login.Id + " is no supervisor" };
        }

        public override string GetEMailBody(LoginView login)
        {
            return "Trace sent by " + login.Id;
        }

        public override ValidationView ClearTraceData(LoginView login)
        {
            return new ValidationView { IsValid = true, Message = "cleared" };
        }
    }

    /// <summary>Season families: ids starting with "S".</summary>
    public class SeasonFamilies : FamilyService
    {
        public override FamilyView GetFamily(LoginView login, string familyId)
        {
            // A null familyId throws here, before DayFamilies is reached.
            return familyId.StartsWith("S") ? new FamilyView { Id = familyId, StringRepresentation = "Season family " + familyId } : null;
        }
    }

    /// <summary>Day families: any other id.</summary>
    public class DayFamilies : FamilyService
    {
        public override FamilyView GetFamily(LoginView login, string familyId)
        {
            return new FamilyView { Id = familyId, StringRepresentation = "Day family " + familyId };
        }
    }
}
