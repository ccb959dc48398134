namespace GBasicCS
{
    /// <summary>The program's trace sources; each is a System.Diagnostics trace source of that name.</summary>
    public enum TraceSourceEnum
    {
        ACDTA,
        EGMonitor,
        GBasic
    }
}
