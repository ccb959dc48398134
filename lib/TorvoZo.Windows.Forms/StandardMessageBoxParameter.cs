using System.Windows.Forms;

namespace TorvoZo.Windows.Forms
{
    /// <summary>What a StandardMessageBox shows: owner window, caption, text, icon, buttons and default button.</summary>
    public class StandardMessageBoxParameter
    {
        public IWin32Window Owner { get; set; }
        public string Caption { get; set; }
        public string Text { get; set; }
        public StandardMessageBoxIcon StandardMessageBoxIcon { get; set; }
        public StandardMessageBoxButtons StandardMessageBoxButtons { get; set; }
        public StandardMessageBoxButtons StandardDefaultButton { get; set; }
    }
}
