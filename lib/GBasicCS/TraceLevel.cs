namespace GBasicCS
{
    /// <summary>
    /// Trace levels, from the most to the least important. The parts spell the same level in
    /// several ways; each spelling is a member with that level's value.
    /// </summary>
    public enum TraceLevel
    {
        Off = 0,
        Critical = 1, tlCritical = 1, TraceAlways = 1, Level_1 = 1,
        Error = 2, ERR = 2, Errors = 2, TRACE_ERROR = 2, TraceError = 2, cERROR = 2, Level_2 = 2,
        Warning = 3, TRACE_WARNING = 3, TraceWarning = 3, Level_3 = 3,
        Info = 4, TRACE_STANDARD = 4, Level_4 = 4,
        Verbose = 5, TRACE_VERBOSE = 5, cVERBOSE = 5
    }
}
