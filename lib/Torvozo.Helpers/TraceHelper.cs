namespace Torvozo.Helpers
{
    /// <summary>
    /// Program-wide trace switches and output, written to the System.Diagnostics trace listeners.
    /// </summary>
    public static class TraceHelper
    {
        /// <summary>
        /// When on, calls to members that a provider leaves unimplemented are traced.
        /// </summary>
        public static bool UseMethodCallTracking { get; set; }

        public static void TraceWarning(string message)
        {
            System.Diagnostics.Trace.TraceWarning(message);
        }
    }
}
