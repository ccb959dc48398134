namespace TorvoZo.Windows.Forms
{
    /// <summary>
    /// Event data of a click on a hyperlink; handed on unchanged to the ticket providers.
    /// </summary>
    public class HyperLinkClickEventArgs : System.EventArgs
    {
    }
}
