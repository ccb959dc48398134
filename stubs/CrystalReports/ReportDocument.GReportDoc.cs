// Stand-in for the Crystal Reports engine (a renderer, not rebuilt): the members GUI.GReportDoc calls.
// It renders nothing: Output writes what the report was given (layout file, title, destination,
// formulas and parameters of the report and its subreports) and the rows of every table of the data
// source named by the ODBC connection ("DSN=name;..."; the file is the DBQ value of the DSN's key
// HKLM\Software\ODBC\ODBC.INI\name, a SQLite file here) to a text file.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using Mono.Data.Sqlite;

namespace CrystalDecisions.CrystalReports.Engine
{
    public partial class ReportDocument
    {
        public string FileName = "";
        string title = "", connect = "";
        readonly SortedDictionary<string, List<string>> given = new SortedDictionary<string, List<string>>();

        /// <summary>
        /// Load only records the name and reads nothing, so a missing or unreadable layout file
        /// gives no error here, unlike Crystal Reports, whose Load opens the file and throws when
        /// it cannot; Output merely notes a missing file.
        /// </summary>
        public void Load(string fileName) { FileName = fileName; }
        public void SetTitle(string t) { title = t; }
        public void SetConnection(string subreport, string c) { if (subreport == "") connect = c; else Of(subreport).Add("connection " + c); }

        List<string> Of(string subreport)
        {
            if (!given.ContainsKey(subreport)) given[subreport] = new List<string>();
            return given[subreport];
        }

        public void SetFormula(string subreport, string name, string text) { Of(subreport).Add("formula " + name + " = " + text); }
        public void SetParameterValue(string subreport, string name, string value) { Of(subreport).Add("parameter " + name + " = " + value); }

        public void Output(string destination, string outFile)
        {
            var w = new StringBuilder();
            w.AppendLine("report " + FileName + (File.Exists(FileName) ? "" : " (no layout file)"));
            w.AppendLine("title " + title);
            w.AppendLine("destination " + destination);
            foreach (var s in given)
            {
                w.AppendLine(s.Key == "" ? "[main report]" : "[subreport " + s.Key + "]");
                foreach (var l in s.Value) w.AppendLine("  " + l);
            }
            string db = DataFile();
            w.AppendLine("data " + db);
            if (db != null && File.Exists(db))
            {
                using (var c = new SqliteConnection("Data Source=" + db))
                {
                    c.Open();
                    var tables = new List<string>();
                    using (var q = new SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' ORDER BY name", c))
                    using (var r = q.ExecuteReader()) while (r.Read()) tables.Add(r.GetString(0));
                    foreach (var t in tables)
                    {
                        using (var q = new SqliteCommand("SELECT * FROM \"" + t + "\"", c))
                        using (var r = q.ExecuteReader())
                        {
                            if (!r.HasRows) continue;
                            var cols = new List<string>();
                            for (int i = 0; i < r.FieldCount; i++) cols.Add(r.GetName(i));
                            w.AppendLine("[table " + t + "] " + string.Join(" | ", cols));
                            while (r.Read())
                            {
                                var v = new List<string>();
                                for (int i = 0; i < r.FieldCount; i++) v.Add(Convert.ToString(r.GetValue(i)));
                                w.AppendLine("  " + string.Join(" | ", v));
                            }
                        }
                    }
                }
            }
            File.WriteAllText(outFile, w.ToString());
        }

        string DataFile()
        {
            foreach (var part in connect.Split(';'))
            {
                var kv = part.Split(new[] { '=' }, 2);
                if (kv.Length == 2 && kv[0].Trim().ToUpperInvariant() == "DSN")
                {
                    using (var k = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"Software\ODBC\ODBC.INI\" + kv[1].Trim()))
                        return k == null ? null : Convert.ToString(k.GetValue("DBQ")).Replace('\\', '/');
                }
            }
            return null;
        }
    }
}
