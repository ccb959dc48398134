using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>A DirectShow camera: opens at 640x480 and can be set to any frame size its driver delivers.</summary>
    public class DShowCapture : WebCamCapture
    {
        private Size _frameSize;

        public DShowCapture(int index, Control previewControl)
            : base(index, previewControl, new Size(640, 480))
        {
        }

        public override Size FrameSize
        {
            get { return _frameSize; }
            set
            {
                if (!CaptureDriver.CaptureDriver.FrameSizes.Contains(value))
                    throw new ArgumentException("The camera can't deliver " + value.Width + "x" + value.Height);
                _frameSize = value;
            }
        }
    }
}
