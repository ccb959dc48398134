// STAND-IN: the webcams and their DirectShow / Video for Windows capture drivers, which don't exist under Mono.
// The cameras attached are numbered 0..n-1 (n = environment variable WEBCAM_DEVICES, default 1); each yields a
// generated live picture (a portrait on a coloured background, with the camera's number and the time) at the
// size asked for.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace CaptureDriver
{
    public static class CaptureDriver
    {
        /// <summary>The frame sizes a camera can deliver.</summary>
        public static readonly Size[] FrameSizes = { new Size(640, 480), new Size(360, 288), new Size(320, 240) };

        /// <summary>The driver indexes of the cameras attached.</summary>
        public static int[] Attached()
        {
            int n;
            if (!int.TryParse(Environment.GetEnvironmentVariable("WEBCAM_DEVICES"), out n))
                n = 1;
            int[] res = new int[Math.Max(n, 0)];
            for (int i = 0; i < res.Length; i++)
                res[i] = i;
            return res;
        }

        /// <summary>One frame of camera index, now.</summary>
        public static Bitmap GrabFrame(int index, Size size)
        {
            Bitmap bmp = new Bitmap(size.Width, size.Height);
            float w = size.Width, h = size.Height;
            double t = DateTime.Now.TimeOfDay.TotalSeconds;
            using (Graphics g = Graphics.FromImage(bmp))
            {
                Color back = index % 2 == 0 ? Color.SteelBlue : Color.SeaGreen;
                using (Brush b = new LinearGradientBrush(new RectangleF(0, 0, w, h), back, Color.White, 90f))
                    g.FillRectangle(b, 0, 0, w, h);
                float dx = (float)Math.Sin(t) * w / 40;
                g.FillEllipse(Brushes.DarkSlateGray, w * 0.28f + dx, h * 0.62f, w * 0.44f, h * 0.6f);
                g.FillEllipse(Brushes.PeachPuff, w * 0.38f + dx, h * 0.18f, w * 0.24f, h * 0.46f);
                g.FillEllipse(Brushes.Black, w * 0.44f + dx, h * 0.34f, w * 0.03f, h * 0.04f);
                g.FillEllipse(Brushes.Black, w * 0.53f + dx, h * 0.34f, w * 0.03f, h * 0.04f);
                g.DrawArc(Pens.Brown, w * 0.45f + dx, h * 0.42f, w * 0.1f, h * 0.1f, 20, 140);
                using (Font f = new Font(FontFamily.GenericSansSerif, h / 24))
                    g.DrawString("Camera " + index + "  " + DateTime.Now.ToString("HH:mm:ss.f"), f, Brushes.White, 4, 4);
            }
            return bmp;
        }
    }
}
