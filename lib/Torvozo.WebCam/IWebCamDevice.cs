using System.Windows.Forms;

namespace Torvozo.WebCam
{
    /// <summary>A camera attached to this computer, known by its driver index.</summary>
    public interface IWebCamDevice
    {
        int Index { get; }
        IWebCam CreateWebCam(Control previewControl);
    }
}
