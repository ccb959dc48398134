/*
 * StartPreview shows a first frame at once, then swaps in a new background image on each timer
 * tick. A bitmap returned by CaptureBitmap belongs to its caller. Dispose stops the timer, then
 * removes and disposes the shown frame, leaving the control empty.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>
    /// An opened camera: the preview shows the driver's frames in the control (stretched to it, ten a second);
    /// a capture grabs one frame at FrameSize.
    /// </summary>
    public abstract class WebCamCapture : IWebCam
    {
        private readonly int _index;
        private readonly Control _preview;
        private Timer _timer;

        protected WebCamCapture(int index, Control previewControl, Size frameSize)
        {
            _index = index;
            _preview = previewControl;
            // This is a virtual call, so a derived FrameSize setter, such as DShowCapture's size
            // check, runs here before the derived constructor body.
            FrameSize = frameSize;
        }

        public virtual Size FrameSize { get; set; }

        public void StartPreview()
        {
            _preview.BackgroundImageLayout = ImageLayout.Stretch;
            _timer = new Timer { Interval = 100 };
            _timer.Tick += delegate { ShowFrame(); };
            _timer.Start();
            ShowFrame();
        }

        private void ShowFrame()
        {
            Image old = _preview.BackgroundImage;
            _preview.BackgroundImage = CaptureBitmap();
            // The old image is disposed only after it is replaced, so the control never holds a
            // disposed image.
            if (old != null) old.Dispose();
        }

        public Bitmap CaptureBitmap()
        {
            return CaptureDriver.CaptureDriver.GrabFrame(_index, FrameSize);
        }

        public void Dispose()
        {
            if (_timer != null) _timer.Dispose();
            _timer = null;
            Image old = _preview.BackgroundImage;
            _preview.BackgroundImage = null;
            if (old != null) old.Dispose();
        }
    }
}
