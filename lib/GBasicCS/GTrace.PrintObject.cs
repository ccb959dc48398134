/*
 * Appends each public non-indexed property as name=value after the message, reading values by
 * reflection, and hands the whole line to Print.
 */
namespace GBasicCS
{
    public partial class GTrace
    {
        /// <summary>Traces msg followed by the object's public properties (004's service answers).</summary>
        public void PrintObject(TraceLevel level, string msg, object obj)
        {
            // Checked first so no reflection runs when the level is off.
            if (!IsTraceEnabled(level)) return;
            var sb = new System.Text.StringBuilder(msg);
            if (obj != null)
                foreach (var p in obj.GetType().GetProperties())
                    if (p.GetIndexParameters().Length == 0) sb.Append(' ').Append(p.Name).Append('=').Append(p.GetValue(obj, null));
            Print(level, sb.ToString());
        }
    }
}
