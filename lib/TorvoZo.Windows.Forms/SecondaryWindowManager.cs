using System;
using System.Drawing;

namespace TorvoZo.Windows.Forms
{
    /// <summary>
    /// What an add-on tells its host about the secondary window the host opens for it: the title bar's icon
    /// and text, the header above the add-on's control, and the definition (picture and text) that says
    /// what the window is for. Derived classes release what they own in Dispose(bool).
    /// </summary>
    public class SecondaryWindowManager : IDisposable
    {
        public Icon TitleIcon { get; set; }
        public string TitleText { get; set; }
        public string ControlHeader { get; set; }
        public Image DefinitionImage { get; set; }
        public string DefinitionText { get; set; }

        /// <summary>True once Dispose has run.</summary>
        public bool Disposed { get; private set; }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            Disposed = true;
        }
    }
}
