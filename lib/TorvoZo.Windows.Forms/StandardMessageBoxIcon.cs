/*
 * Icons a StandardMessageBoxParameter can name; Error shows the system error icon.
 */
namespace TorvoZo.Windows.Forms
{
    public enum StandardMessageBoxIcon
    {
        Error
    }
}
