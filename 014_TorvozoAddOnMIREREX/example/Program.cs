using System;
using System.Drawing;
using System.Windows.Forms;

namespace Torvozo.AddOnMIREREX.Example
{
    /// <summary>
    /// Opens the photo add-on's window: Example [photo file] [job ...]. Without jobs the window stays open for
    /// the user. Jobs, run in order once the camera shows: capture, load FILE, save FILE, copy, paste, remove,
    /// screenshot FILE; each prints the photo it leaves, or its exception, then the window closes.
    /// </summary>
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            int first = args.Length > 0 && System.IO.File.Exists(args[0]) ? 1 : 0;
            Image photo = first == 1 ? Image.FromFile(args[0]) : null;
            HostWindow window = new HostWindow(photo);
            Console.WriteLine("window: " + window.Text + " | " + window.Manager.DefinitionText);
            if (args.Length > first)
                window.Shown += delegate { window.BeginInvoke(new Action(() => RunJobs(window, args, first))); };
            Application.Run(window);
            return 0;
        }

        static void RunJobs(HostWindow window, string[] args, int i)
        {
            for (; i < args.Length; i++)
            {
                string job = args[i], file = null, result;
                try
                {
                    // A relative name would be taken by the file dialog as relative to its own folder.
                    if (job == "load" || job == "save" || job == "screenshot") file = System.IO.Path.GetFullPath(args[++i]);
                    Application.DoEvents();
                    if (job == "screenshot")
                    {
                        using (Bitmap b = new Bitmap(window.Width, window.Height))
                        {
                            using (Graphics g = Graphics.FromImage(b))
                                g.CopyFromScreen(window.Location, Point.Empty, b.Size);
                            b.Save(file, System.Drawing.Imaging.ImageFormat.Png);
                        }
                    }
                    else window.Run(job, file);
                    Image p = window.PhotoControl.Photo;
                    result = "photo " + (p == null ? "none" : p.Width + "x" + p.Height) + ", changed " + window.PhotoChanges + " times";
                }
                catch (Exception e)
                {
                    // The job's exception is its result; the next job goes on.
                    result = e.GetType().Name + ": " + e.Message.Replace(Environment.NewLine, " ");
                }
                Console.WriteLine(job + (file != null ? " " + file : "") + ": " + result);
                foreach (string m in window.Messages) Console.WriteLine("message box: " + m);
                window.Messages.Clear();
            }
            window.Close();
        }
    }
}
