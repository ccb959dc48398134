using System;
using System.Diagnostics;

namespace GBasicCS
{
    /// <summary>
    /// Writes trace lines through the System.Diagnostics trace source named after the
    /// TraceSourceEnum member. Its level and listeners come from the program's .config file
    /// (system.diagnostics/sources); a source that is not configured traces nothing.
    /// </summary>
    public partial class GTrace
    {
        private readonly TraceSource _source;

        public GTrace(TraceSourceEnum source)
        {
            _source = new TraceSource(source.ToString());
        }

        private static TraceEventType EventType(TraceLevel level)
        {
            switch (level)
            {
                case TraceLevel.Critical: return TraceEventType.Critical;
                case TraceLevel.Error: return TraceEventType.Error;
                case TraceLevel.Warning: return TraceEventType.Warning;
                case TraceLevel.Info: return TraceEventType.Information;
                default: return TraceEventType.Verbose;
            }
        }

        public bool IsTraceEnabled(TraceLevel level)
        {
            return level != TraceLevel.Off && _source.Switch.ShouldTrace(EventType(level));
        }

        public void Print(TraceLevel level, string msg)
        {
            if (!IsTraceEnabled(level)) return;
            _source.TraceEvent(EventType(level), 0, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss ") + msg);
            _source.Flush();
        }

        public void Print(TraceLevel level, string format, params object[] args)
        {
            if (!IsTraceEnabled(level)) return;
            Print(level, args == null || args.Length == 0 ? format : string.Format(format, args));
        }
    }
}
