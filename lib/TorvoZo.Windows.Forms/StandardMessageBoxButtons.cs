/*
 * Button sets a StandardMessageBoxParameter can name; OK is the only member.
 */
namespace TorvoZo.Windows.Forms
{
    public enum StandardMessageBoxButtons
    {
        OK
    }
}
