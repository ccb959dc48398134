// Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility), which Mono
// lacks at run time: only VB6.Format and VB6.GetItemString (006), which turns a VB6 format string into .NET's and hands on to
// Microsoft.VisualBasic.Strings.Format.
using System.Text;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    [StandardModule]
    public static class Support
    {
        /// <summary>
        /// Formats a date with a VB6 date format (d, dd, ddd, dddd, m/mm/mmm/mmmm for months, or
        /// minutes after an hour; n, nn minutes; yy, yyyy; h, hh; s, ss; AM/PM); any other value as
        /// Strings.Format does.
        /// </summary>
        public static string Format(object Expression, string Style = "")
        {
            if (!(Expression is System.DateTime) || string.IsNullOrEmpty(Style)) return Strings.Format(Expression, Style);
            string s = Style;
            bool ampm = s.ToUpperInvariant().Contains("AM/PM");
            var sb = new StringBuilder();
            bool afterHour = false;
            for (int i = 0; i < s.Length;)
            {
                char c = s[i];
                int n = 1;
                while (i + n < s.Length && char.ToLowerInvariant(s[i + n]) == char.ToLowerInvariant(c)) n++;
                switch (char.ToLowerInvariant(c))
                {
                    case 'd': sb.Append('d', n); break;
                    case 'y': sb.Append(n <= 2 ? "yy" : "yyyy"); break;
                    case 'h': sb.Append(ampm ? 'h' : 'H', System.Math.Min(n, 2)); afterHour = true; i += n; continue;
                    case 'n': sb.Append('m', System.Math.Min(n, 2)); break;
                    case 's': sb.Append('s', System.Math.Min(n, 2)); break;
                    case 'm': sb.Append(afterHour && n <= 2 ? 'm' : 'M', n); break;
                    case 'a':
                        if (string.Compare(s, i, "AM/PM", 0, 5, true) == 0) { sb.Append("tt"); i += 5; continue; }
                        sb.Append("\\a"); break;
                    case '/': case ':': case '.': case ' ': case '-': case ',': sb.Append('\\').Append(c); afterHour = afterHour && c != ' ' && c != '/' && c != '-'; i++; continue;
                    default: sb.Append('\\').Append(c); break;
                }
                if (char.ToLowerInvariant(c) != ':') afterHour = false;
                i += n;
            }
            return ((System.DateTime)Expression).ToString(sb.ToString(), System.Globalization.CultureInfo.CurrentCulture);
        }

        /// <summary>The text of a list box's item at Index (VB6's List(Index)).</summary>
        public static string GetItemString(System.Windows.Forms.ListBox LB, int Index)
        {
            return LB.GetItemText(LB.Items[Index]);
        }
    }
}
