/*
 * Lists Video for Windows cameras by wrapping each index that CaptureDriver.Attached yields in a
 * VfwDevice, and opens one as a VfwCapture with a fixed 320x240 frame.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>A camera reached through Video for Windows.</summary>
    public class VfwDevice : IWebCamDevice
    {
        public int Index { get; private set; }

        public static IWebCamDevice[] GetAllDevices()
        {
            return CaptureDriver.CaptureDriver.Attached().Select(i => (IWebCamDevice)new VfwDevice { Index = i }).ToArray();
        }

        public IWebCam CreateWebCam(Control previewControl)
        {
            return new VfwCapture(Index, previewControl);
        }
    }
}
