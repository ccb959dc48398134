// Plain stand-in for the Crystal Reports engine's ReportDocument (a report renderer, not served here):
// the type that report providers hand back to the cash desk. It renders nothing.
namespace CrystalDecisions.CrystalReports.Engine
{
    public partial class ReportDocument
    {
    }
}
