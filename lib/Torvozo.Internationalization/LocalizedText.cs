using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using Mono.Data.Sqlite;

namespace Torvozo.Internationalization
{
    /// <summary>
    /// The texts of a program, in the user's language, from its localisation data base: a SQLite file in the
    /// Message folder of the program's folder (GPATH, else the data folder above the program), table
    /// LocalizedText (schema: LocalizedText.sql). A text missing in the user's language is taken in English.
    /// </summary>
    public class LocalizedText
    {
        public static readonly LocalizedText MyInstance = new LocalizedText();

        /// <summary>The separator written after a field's title.</summary>
        public static string Colon
        {
            get { return CultureInfo.CurrentUICulture.TwoLetterISOLanguageName == "fr" ? " :" : ":"; }
        }

        private readonly Dictionary<string, string> _texts = new Dictionary<string, string>();

        public string GetLocalizedText(string mdbFileName, int domain, int number)
        {
            string language = CultureInfo.CurrentUICulture.TwoLetterISOLanguageName;
            string key = mdbFileName + "|" + domain + "|" + number + "|" + language;
            lock (_texts)
            {
                string text;
                if (_texts.TryGetValue(key, out text))
                    return text;

                using (SqliteConnection cn = new SqliteConnection("Data Source=" + Path.Combine(MessageFolder(), mdbFileName) + ";FailIfMissing=True"))
                using (SqliteCommand cmd = cn.CreateCommand())
                {
                    cn.Open();
                    cmd.CommandText = "SELECT Text FROM LocalizedText WHERE Domain = @Domain AND Number = @Number " +
                        "AND Language IN (@Language, 'en') ORDER BY Language = @Language DESC LIMIT 1";
                    cmd.Parameters.AddWithValue("@Domain", domain);
                    cmd.Parameters.AddWithValue("@Number", number);
                    cmd.Parameters.AddWithValue("@Language", language);
                    text = Convert.ToString(cmd.ExecuteScalar());
                }
                _texts[key] = text;
                return text;
            }
        }

        private static string MessageFolder()
        {
            string gPath = Environment.GetEnvironmentVariable("GPATH");
            if (string.IsNullOrEmpty(gPath))
            {
                string folder = AppDomain.CurrentDomain.BaseDirectory;
                while (folder != null && !Directory.Exists(Path.Combine(folder, "data")))
                    folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar));
                gPath = Path.Combine(folder ?? ".", "data");
            }
            return Path.Combine(gPath, "Message");
        }
    }
}
