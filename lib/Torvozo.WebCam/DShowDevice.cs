/*
 * Lists DirectShow cameras by wrapping each index that CaptureDriver.Attached yields in a
 * DShowDevice, and opens one as a DShowCapture that previews in the given control.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>A camera reached through DirectShow.</summary>
    public class DShowDevice : IWebCamDevice
    {
        public int Index { get; private set; }

        public static IWebCamDevice[] GetAllDevices()
        {
            return CaptureDriver.CaptureDriver.Attached().Select(i => (IWebCamDevice)new DShowDevice { Index = i }).ToArray();
        }

        public IWebCam CreateWebCam(Control previewControl)
        {
            return new DShowCapture(Index, previewControl);
        }
    }
}
