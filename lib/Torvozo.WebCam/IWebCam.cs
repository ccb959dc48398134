using System;
using System.Drawing;

namespace Torvozo.WebCam
{
    /// <summary>An opened camera: previews in its control and captures single pictures.</summary>
    public interface IWebCam : IDisposable
    {
        void StartPreview();
        Size FrameSize { get; set; }
        Bitmap CaptureBitmap();
    }
}
