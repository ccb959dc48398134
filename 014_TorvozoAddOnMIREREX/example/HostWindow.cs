using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using TorvoZo.Windows.Forms;

namespace Torvozo.AddOnMIREREX.Example
{
    /// <summary>
    /// The host's part: the secondary window that PhotoWindowManager describes (title, icon, definition),
    /// holding ControlPhoto. Run performs a job as the user would, through the add-on's buttons; the file
    /// dialogs it opens get the file name given, and a message box is written out and closed.
    /// </summary>
    public class HostWindow : Form
    {
        public readonly PhotoWindowManager Manager = new PhotoWindowManager();
        public readonly ControlPhoto PhotoControl;
        public int PhotoChanges;
        public readonly List<string> Messages = new List<string>();
        private string _fileName;
        private readonly Timer _answerer = new Timer { Interval = 200 };

        public HostWindow(Image photo)
        {
            Text = Manager.TitleText;
            Icon = Manager.TitleIcon;
            ClientSize = new Size(620, 530);
            Panel definition = new Panel { Dock = DockStyle.Top, Height = 50 };
            definition.Controls.Add(new PictureBox { Image = Manager.DefinitionImage, Location = new Point(8, 9), Size = new Size(32, 32) });
            definition.Controls.Add(new Label { Text = Manager.DefinitionText, Location = new Point(48, 9), Size = new Size(560, 32) });
            PhotoControl = new ControlPhoto(photo) { Location = new Point(0, 55) };
            PhotoControl.PhotoChanged += delegate { PhotoChanges++; };
            Controls.Add(definition);
            Controls.Add(PhotoControl);
            _answerer.Tick += delegate { Answer(); };
            FormClosed += delegate { _answerer.Dispose(); Manager.Dispose(); };
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            PhotoControl.StartCamera();
        }

        /// <summary>Clicks the add-on's button for job (capture, load, save, copy, paste, remove); file is for load and save.</summary>
        public void Run(string job, string file)
        {
            string button = job == "save" ? "buttonSaveAs" : job == "remove" ? "buttonRemove" : "button" + char.ToUpper(job[0]) + job.Substring(1);
            ToolStrip tools = (ToolStrip)PhotoControl.Controls.Find("toolStripButtonPicture", true)[0];
            _fileName = file;
            _answerer.Start();
            tools.Items[button].PerformClick();
            _answerer.Stop();
        }

        private void Answer()
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (f is StandardMessageBox)
                {
                    Messages.Add(f.Text + ": " + string.Join(" ", f.Controls.OfType<Label>().Select(l => l.Text)));
                    f.Close();
                }
                else if (f.GetType().FullName == "System.Windows.Forms.CommonDialog+DialogForm" && _fileName != null)
                {
                    f.Controls.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = _fileName;
                    _fileName = null;
                    ((Button)f.AcceptButton).PerformClick();
                }
            }
        }
    }
}
