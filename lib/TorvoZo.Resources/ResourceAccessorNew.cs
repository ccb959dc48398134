using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Reflection;

namespace TorvoZo.Resources
{
    /// <summary>
    /// The program's shared pictures, embedded in this assembly under their key ("TorvoZo.Resources.Actions.Load"):
    /// a PNG for bitmaps, an ICO for icons. Each call returns a new object that belongs to the caller.
    /// </summary>
    public class ResourceAccessorNew
    {
        public static readonly ResourceAccessorNew MyInstance = new ResourceAccessorNew();

        public Icon GetIcon(string key)
        {
            using (Stream s = Open(key + ".ico"))
                return new Icon(s);
        }

        /// <summary>The picture drawn at width x height.</summary>
        public Bitmap GetBitmap(string key, int width, int height)
        {
            using (Stream s = Open(key + ".png"))
            using (Image img = Image.FromStream(s))
            {
                Bitmap res = new Bitmap(width, height);
                using (Graphics g = Graphics.FromImage(res))
                {
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                    g.DrawImage(img, 0, 0, width, height);
                }
                return res;
            }
        }

        private static Stream Open(string name)
        {
            Stream s = Assembly.GetExecutingAssembly().GetManifestResourceStream(name);
            if (s == null)
                throw new FileNotFoundException("No resource " + name);
            return s;
        }
    }
}
