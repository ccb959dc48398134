using System;
using System.Drawing;

namespace GBasicCS
{
    /// <summary>
    /// Barcode drawing for the printer drivers, and the device context they print text through
    /// (PrintContext).
    /// </summary>
    public static partial class Barcode
    {
        // Interleaved 2 of 5: the five bars of each digit, 1 wide, 0 narrow.
        private static readonly string[] Patterns =
            { "00110", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "01010" };

        /// <summary>
        /// Draws an Interleaved 2-of-5 barcode of the digits in data (a leading 0 is added to an odd
        /// count) as black bars on white, height pixels high, with narrow and wide bars and spaces
        /// of the given pixel widths and a quiet zone of ten narrow widths on each side.
        /// </summary>
        public static Bitmap DrawBarcode2Of5Interleaved(string data, int height, int narrow, int wide)
        {
            if (string.IsNullOrEmpty(data)) throw new ArgumentException("No data to encode");
            foreach (char c in data)
                if (c < '0' || c > '9') throw new ArgumentException("Interleaved 2 of 5 encodes digits only: " + data);
            if (data.Length % 2 == 1) data = "0" + data;
            narrow = Math.Max(1, narrow);
            wide = Math.Max(narrow + 1, wide);
            height = Math.Max(1, height);

            // Start: narrow bar, narrow space, narrow bar, narrow space; stop: wide bar, narrow space, narrow bar.
            var widths = new System.Collections.Generic.List<int> { narrow, narrow, narrow, narrow };
            for (int i = 0; i < data.Length; i += 2)
            {
                string bars = Patterns[data[i] - '0'], spaces = Patterns[data[i + 1] - '0'];
                for (int k = 0; k < 5; k++)
                {
                    widths.Add(bars[k] == '1' ? wide : narrow);
                    widths.Add(spaces[k] == '1' ? wide : narrow);
                }
            }
            widths.Add(wide); widths.Add(narrow); widths.Add(narrow);

            int quiet = 10 * narrow, total = 2 * quiet;
            foreach (int w in widths) total += w;
            var bmp = new Bitmap(total, height);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                int x = quiet;
                for (int i = 0; i < widths.Count; i++)
                {
                    if (i % 2 == 0) g.FillRectangle(Brushes.Black, x, 0, widths[i], height);
                    x += widths[i];
                }
            }
            return bmp;
        }
    }
}
