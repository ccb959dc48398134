/*
 * Declares the report jobs: list the reports of one type for a login and shift, list the attribute
 * types a report takes, and build its Crystal Reports document from the chosen attributes.
 */
namespace Torvozo.CashDeskServices
{
    /// <summary>
    /// Report provider: implemented by ReportService (the base for real providers) and ReportServiceManager.
    /// </summary>
    public interface IReportService
    {
        Torvozo.Services.ReportView[] GetReports(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportTypeEnum reportType);
        Torvozo.Services.AttributeTypeView[] GetReportAttributeTypes(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report);
        CrystalDecisions.CrystalReports.Engine.ReportDocument GetReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report, Torvozo.Services.AttributeView[] attributes);
        /// <summary>
        /// The addressee overload is a separate method, so a provider may implement it without the
        /// four-argument one.
        /// </summary>
        CrystalDecisions.CrystalReports.Engine.ReportDocument GetReportDocument(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.ReportView report, Torvozo.Services.AttributeView[] attributes, Torvozo.Services.AttributeView[] addressee);
    }
}
