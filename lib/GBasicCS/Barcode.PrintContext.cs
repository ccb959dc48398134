using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;

namespace GBasicCS
{
    public static partial class Barcode
    {
        /// <summary>
        /// Draws text on a printer's device context in device pixels: a position in millimetres is
        /// Scale pixels a millimetre from the origin X0, Y0.
        /// </summary>
        public class PrintContext
        {
            public int X0, Y0;
            public float Scale;

            public PrintContext(int x0, int y0, float scale)
            {
                X0 = x0; Y0 = y0; Scale = scale;
            }

            /// <summary>
            /// Draws text with its top left corner at location (millimetres), turned by the
            /// parameter's angle; unless transparent, on a white background.
            /// </summary>
            public void PrintTextDirect(IntPtr hdc, string text, PointF location, PrintTextParam param, bool transparent)
            {
                // Under Mono (libgdiplus) the device context of a printed page is the page's own
                // Graphics, held busy while its context is out: it is freed for the drawing, taken
                // again after it, and released with the page, not here. There a font's pixel is a
                // point of the page whatever its resolution.
                bool mono = Type.GetType("Mono.Runtime") != null;
                if (mono) GdipReleaseDC(hdc, hdc);
                Graphics g = Graphics.FromHdc(hdc);
                if (mono) GC.SuppressFinalize(g);
                GraphicsState state = g.Save();
                try
                {
                    g.PageUnit = GraphicsUnit.Pixel;
                    g.ResetTransform();
                    g.TranslateTransform(X0 + location.X * Scale, Y0 + location.Y * Scale);
                    g.RotateTransform(-param.Direction);
                    using (var font = new Font(param.FontName, param.Height * (mono ? 72 / 25.4f : Scale), param.Style, GraphicsUnit.Pixel))
                    {
                        if (!transparent)
                            g.FillRectangle(Brushes.White, new RectangleF(PointF.Empty, g.MeasureString(text, font)));
                        g.DrawString(text, font, Brushes.Black, 0, 0);
                    }
                }
                finally
                {
                    g.Restore(state);
                    IntPtr dc;
                    if (mono) GdipGetDC(hdc, out dc); else g.Dispose();
                }
            }

            [DllImport("gdiplus")]
            private static extern int GdipReleaseDC(IntPtr graphics, IntPtr hdc);

            [DllImport("gdiplus")]
            private static extern int GdipGetDC(IntPtr graphics, out IntPtr hdc);
        }
    }
}
