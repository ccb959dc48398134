using System.Drawing;
using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>A Video for Windows camera: its frame size is the driver's own, 320x240.</summary>
    public class VfwCapture : WebCamCapture
    {
        public VfwCapture(int index, Control previewControl)
            : base(index, previewControl, new Size(320, 240))
        {
        }
    }
}
