/*
 * Checks how the four service managers combine their registered providers' answers. A single
 * answer comes from the first provider that gives one, ticket actions are merged, and a trace
 * change needs the consent of every provider that implements the check. A job no provider
 * implements returns null and is traced. The nested classes are test providers whose answers are
 * set through public fields, while plain TicketService, ReportService and TraceService instances
 * act as providers that implement nothing. Each manager is a shared MyInstance singleton, so every
 * test clears RegisteredServices before adding providers, and xUnit runs one class's tests one
 * after another.
 */
using System.Linq;
using CrystalDecisions.CrystalReports.Engine;
using Torvozo.Services;
using Xunit;

namespace Torvozo.CashDeskServices.Tests
{
    public class ManagerTests
    {
        static readonly LoginView Login = new LoginView { Id = "cashier" };
        static readonly ShiftView Shift = new ShiftView { Id = "s1" };
        /// <summary>
        /// A single shared document lets Assert.Same tell which provider or overload produced an
        /// answer.
        /// </summary>
        static readonly ReportDocument Doc = new ReportDocument();

        class Tickets : TicketService
        {
            public string Name;
            public TransactionActionView[] Actions;
            /// <summary>
            /// A null Name makes this provider answer nothing, which lets a test check that the
            /// manager moves on to the next provider.
            /// </summary>
            public override TicketView GetTicket(LoginView login, string ticketId) => Name == null ? null : new TicketView(ticketId, Name);
            public override ShortView GetTicketShortView(LoginView login, string ticketId) => new ShortView { Id = ticketId };
            public override ValidationView SetTicketStringRepresentations(LoginView login, TicketView ticketView) => new ValidationView { IsValid = true, Message = Name };
            /// <summary>
            /// Leaving Actions null models a provider that has no actions to add.
            /// </summary>
            public override TransactionActionView[] GetTicketActions(LoginView login, ShiftView shift, TicketView ticket) => Actions;
            public override ReportDocument GetTicketReport(LoginView login, ShiftView shift, TransactionView transaction, TicketView ticket) => Doc;
            public override ReportDocument GetLinkedReportDocument(LoginView login, ShiftView shift, TorvoZo.Windows.Forms.HyperLinkClickEventArgs e) => Doc;
        }

        class Reports : ReportService
        {
            /// <summary>
            /// This per-instance document differs from Doc, so a test can tell the five-argument
            /// overload's answer from the four-argument one.
            /// </summary>
            public ReportDocument Addressed = new ReportDocument();
            public override ReportView[] GetReports(LoginView login, ShiftView shift, ReportTypeEnum reportType) => new[] { new ReportView { Id = reportType.ToString() } };
            public override AttributeTypeView[] GetReportAttributeTypes(LoginView login, ShiftView shift, ReportView report) => new[] { new AttributeTypeView { Id = report.Id } };
            public override ReportDocument GetReportDocument(LoginView login, ShiftView shift, ReportView report, AttributeView[] attributes) => Doc;
            public override ReportDocument GetReportDocument(LoginView login, ShiftView shift, ReportView report, AttributeView[] attributes, AttributeView[] addressee) => Addressed;
        }

        class Traces : TraceService
        {
            public bool Allowed;
            public override TraceConfigurationView GetTraceConfiguration() => new TraceConfigurationView("all", "");
            public override TraceConfigurationView GetTraceConfiguration(SettingsLevelEnum levelToUpdate) => new TraceConfigurationView(levelToUpdate.ToString(), "");
            public override TraceConfigurationValidationView ValidateTraceConfiguration(TraceConfigurationView v) => new TraceConfigurationValidationView();
            public override ValidationView SetTraceConfiguration(TraceConfigurationView v) => new ValidationView { IsValid = true, Message = v.Id };
            /// <summary>
            /// Allowed sets both the verdict and its message, so a test can see whose answer the
            /// manager returned.
            /// </summary>
            public override ValidationView IsTraceConfigurationModificationAllowed(LoginView login) => new ValidationView { IsValid = Allowed, Message = Allowed ? "yes" : "no" };
            public override byte[] GetTraceFileInBytes(LoginView login) => new byte[] { 1, 2 };
            public override string GetTraceFilePathInHtml(LoginView login) => "trace.html";
            public override string GetEMailBody(LoginView login) => "body " + login.Id;
            public override ValidationView ClearTraceData(LoginView login) => new ValidationView { IsValid = true };
        }

        class Families : FamilyService
        {
            public override FamilyView GetFamily(LoginView login, string familyId) => new FamilyView { Id = familyId };
        }

        static TransactionActionView Action(string id) => new TransactionActionView { Id = id };

        static string[] Ids(BaseView[] views) => views.Select(v => v.Id).ToArray();

        /// <summary>
        /// Clears the singleton's providers, then adds the given ones in argument order, which is
        /// the order the manager consults them.
        /// </summary>
        static TicketServiceManager TicketManager(params ITicketService[] providers)
        {
            TicketServiceManager manager = TicketServiceManager.MyInstance;
            manager.RegisteredServices.Clear();
            manager.RegisteredServices.AddRange(providers);
            return manager;
        }

        [Fact]
        public void TicketManagerForwardsEachJob()
        {
            TicketServiceManager m = TicketManager(new Tickets { Name = "A" }, new Tickets { Name = "B" });
            TicketView ticket = m.GetTicket(Login, "T1");
            Assert.Equal("T1", ticket.Id);
            // The text is A's, because the first provider with an answer wins over B.
            Assert.Equal("A", ticket.StringRepresentation);
            Assert.Equal("T1", m.GetTicketShortView(Login, "T1").Id);
            Assert.Equal("A", m.SetTicketStringRepresentations(Login, ticket).Message);
            Assert.Same(Doc, m.GetTicketReport(Login, Shift, new TransactionView(), ticket));
            Assert.Same(Doc, m.GetLinkedReportDocument(Login, Shift, new TorvoZo.Windows.Forms.HyperLinkClickEventArgs()));
        }

        [Fact]
        public void ReportManagerForwardsEachJobToTheMatchingOverload()
        {
            ReportServiceManager m = ReportServiceManager.MyInstance;
            m.RegisteredServices.Clear();
            Reports reports = new Reports();
            // The plain ReportService registered first answers nothing, so Single succeeds only if
            // it adds no report of its own.
            m.RegisteredServices.AddRange(new IReportService[] { new ReportService(), reports });
            ReportView report = m.GetReports(Login, Shift, ReportTypeEnum.Transaction).Single();
            Assert.Equal("Transaction", report.Id);
            Assert.Equal("Transaction", m.GetReportAttributeTypes(Login, Shift, report).Single().Id);
            Assert.Same(Doc, m.GetReportDocument(Login, Shift, report, new AttributeView[0]));
            // Assert.Same separates the overloads: the five-argument call must reach the addressee
            // overload and return Addressed, not Doc.
            Assert.Same(reports.Addressed, m.GetReportDocument(Login, Shift, report, new AttributeView[0], new AttributeView[0]));
        }

        [Fact]
        public void TraceManagerForwardsEachJob()
        {
            TraceServiceManager m = TraceServiceManager.MyInstance;
            m.RegisteredServices.Clear();
            m.RegisteredServices.Add(new Traces { Allowed = true });
            TraceConfigurationView configuration = m.GetTraceConfiguration();
            Assert.Equal("all", configuration.Id);
            Assert.Equal("CashDesk", m.GetTraceConfiguration(SettingsLevelEnum.CashDesk).Id);
            // A fresh validation view carries AllIsOK.
            Assert.Equal(TraceConfigurationValidationValueEnum.AllIsOK, m.ValidateTraceConfiguration(configuration).Value);
            Assert.Equal("all", m.SetTraceConfiguration(configuration).Message);
            Assert.True(m.IsTraceConfigurationModificationAllowed(Login).IsValid);
            Assert.Equal(new byte[] { 1, 2 }, m.GetTraceFileInBytes(Login));
            Assert.Equal("trace.html", m.GetTraceFilePathInHtml(Login));
            Assert.Equal("body cashier", m.GetEMailBody(Login));
            Assert.True(m.ClearTraceData(Login).IsValid);
        }

        [Fact]
        public void FamilyManagerForwardsGetFamily()
        {
            FamilyServiceManager m = FamilyServiceManager.MyInstance;
            m.RegisteredServices.Clear();
            m.RegisteredServices.Add(new Families());
            Assert.Equal("F1", m.GetFamily(Login, "F1").Id);
        }

        [Fact]
        public void TicketActionsAreTheUnionOfAllProviders()
        {
            TicketServiceManager m = TicketManager(
                new Tickets { Actions = new[] { Action("Reprint"), Action("Refund") } },
                new Tickets(),
                new Tickets { Actions = new[] { Action("Refund"), Action("Block") } });
            // Actions are merged in first-seen order: the second Refund is dropped by its id and
            // the provider with a null list is skipped, which gives Reprint, Refund, Block.
            Assert.Equal(new[] { "Reprint", "Refund", "Block" }, Ids(m.GetTicketActions(Login, Shift, new TicketView())));
            // When no provider lists anything, the merged answer is null, not an empty array.
            Assert.Null(TicketManager(new Tickets()).GetTicketActions(Login, Shift, new TicketView()));
        }

        [Fact]
        public void TraceModificationIsAllowedOnlyWhenEveryProviderAllows()
        {
            TraceServiceManager m = TraceServiceManager.MyInstance;
            m.RegisteredServices.Clear();
            m.RegisteredServices.AddRange(new ITraceService[] { new Traces { Allowed = true }, new TraceService(), new Traces { Allowed = false } });
            // The third provider's refusal wins and its message is returned, while the plain
            // TraceService in the middle does not count as a refusal.
            Assert.Equal("no", m.IsTraceConfigurationModificationAllowed(Login).Message);
            m.RegisteredServices.RemoveAt(2);
            // Once the refusing provider is removed, the message from the remaining provider that
            // allows the change comes back.
            Assert.Equal("yes", m.IsTraceConfigurationModificationAllowed(Login).Message);
        }

        [Fact]
        public void AProviderAnsweringNothingLeavesTheAnswerToTheNext()
        {
            // The first provider answers null from GetTicket, so the second provider's answer is
            // used.
            Assert.Equal("B", TicketManager(new Tickets(), new Tickets { Name = "B" }).GetTicket(Login, "T1").StringRepresentation);
        }

        [Fact]
        public void AMethodNoProviderImplementsAnswersNullAndIsTraced()
        {
            var log = new System.IO.StringWriter();
            var listener = new System.Diagnostics.TextWriterTraceListener(log);
            System.Diagnostics.Trace.Listeners.Add(listener);
            try
            {
                Torvozo.Helpers.TraceHelper.UseMethodCallTracking = true;
                // Both providers are plain TicketService instances that implement nothing, and
                // each traces once while tracking is on.
                Assert.Null(TicketManager(new TicketService(), new TicketService()).GetTicket(Login, "T1"));
                Torvozo.Helpers.TraceHelper.UseMethodCallTracking = false;
                // With tracking off, the call still returns null but writes no trace.
                Assert.Null(TicketManager(new TicketService()).GetTicketShortView(Login, "T1"));
            }
            finally
            {
                Torvozo.Helpers.TraceHelper.UseMethodCallTracking = false;
                System.Diagnostics.Trace.Listeners.Remove(listener);
            }
            string trace = log.ToString();
            // Counting matching lines, rather than only checking Contains, shows one trace line
            // per provider, two in all.
            Assert.Equal(2, trace.Split('\n').Count(l => l.Contains("Torvozo.CashDeskServices.TicketService.GetTicket is not implemented")));
            // The call made with tracking off left no trace at all.
            Assert.DoesNotContain("GetTicketShortView", trace);
        }
    }
}
