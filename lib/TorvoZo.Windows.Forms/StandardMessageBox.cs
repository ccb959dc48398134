/*
 * Builds a fixed-size modal dialog from a StandardMessageBoxParameter and shows it, with the
 * caption, an error icon when asked, the text and a single OK button. The dialog is centred on the
 * owner when there is one, otherwise on the screen. Show creates, shows and disposes the box in
 * one call and returns its dialog result.
 */
using System.Drawing;
using System.Windows.Forms;

namespace TorvoZo.Windows.Forms
{
    /// <summary>The program's message box: a modal window with an icon, a text and its buttons.</summary>
    public class StandardMessageBox : Form
    {
        private StandardMessageBox(StandardMessageBoxParameter p)
        {
            // A null caption becomes an empty title.
            Text = p.Caption ?? string.Empty;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
            StartPosition = p.Owner != null ? FormStartPosition.CenterParent : FormStartPosition.CenterScreen;
            ClientSize = new Size(380, 120);

            PictureBox icon = new PictureBox { Location = new Point(12, 12), Size = new Size(32, 32) };
            if (p.StandardMessageBoxIcon == StandardMessageBoxIcon.Error)
                icon.Image = SystemIcons.Error.ToBitmap();
            Label text = new Label { Location = new Point(56, 12), Size = new Size(312, 60), Text = p.Text };
            Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(293, 84) };
            Controls.AddRange(new Control[] { icon, text, ok });
            // OK answers both Enter and Escape, so closing with Escape still returns
            // DialogResult.OK.
            AcceptButton = CancelButton = ok;
        }

        public static DialogResult Show(StandardMessageBoxParameter p)
        {
            using (StandardMessageBox box = new StandardMessageBox(p))
                return box.ShowDialog(p.Owner);
        }
    }
}
