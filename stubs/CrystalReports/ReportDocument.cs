// Stand-in for the Crystal Reports engine's report document (a renderer, not rebuilt here).
namespace CrystalDecisions.CrystalReports.Engine
{
    public partial class ReportDocument
    {
    }
}
