/*
 * Tests that the photo control captures on the space key only when a camera is found, and that
 * device settings without a camera are reported as such. Space sets WEBCAM_DEVICES, shows the
 * control on a form, starts the camera and presses space. With "0" no photo results; with "1" it
 * is 210x240.
 */
using System;
using System.IO;
using System.Drawing;
using System.Windows.Forms;
using Xunit;

namespace Torvozo.AddOnMIREREX.Tests
{
    public class CameraTests
    {
        private class KeyedControlPhoto : ControlPhoto
        {
            /// <summary>
            /// OnKeyPress is protected, so this wrapper lets the test send a key without keyboard
            /// focus.
            /// </summary>
            public void Press(char key) { OnKeyPress(new KeyPressEventArgs(key)); }
        }

        private static Image Space(string cameras)
        {
            Environment.SetEnvironmentVariable("WEBCAM_DEVICES", cameras);
            try
            {
                using (Form form = new Form())
                {
                    var photo = new KeyedControlPhoto();
                    form.Controls.Add(photo);
                    form.Show();
                    photo.StartCamera();
                    photo.Press(' ');
                    // The clone outlives the control, which the form disposes at the end of the
                    // using block.
                    return photo.Photo == null ? null : (Image)photo.Photo.Clone();
                }
            }
            finally
            {
                // Cleared in finally so later tests do not inherit it, even when the capture
                // throws.
                Environment.SetEnvironmentVariable("WEBCAM_DEVICES", null);
            }
        }

        [Fact]
        public void SpaceCapturesOnlyWhenACameraIsFound()
        {
            Assert.Null(Space("0"));
            Assert.Equal(new System.Drawing.Size(210, 240), Space("1").Size);
        }

        [Fact]
        public void NoCameraInTheDeviceSettingsIsReported()
        {
            string gPath = Path.Combine(Path.GetTempPath(), "gpath" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(gPath, "INI"));
            // The settings hold only a Printer section, with no camera entry.
            File.WriteAllText(Path.Combine(gPath, "INI", "GDevice.ini"), "[Printer]\nNumDriver=3\n");
            Environment.SetEnvironmentVariable("GPATH", gPath);
            bool batch = true; string message = "", channel = "";
            new GBasic.GBGlobal().GB.Init(ref batch, ref message, ref channel);
            try
            {
                var dev = new GDevice.GDevGlobal().GDev;
                var camera = new GDevice.GCamera();
                Assert.True(dev.Init());
                Assert.False(dev.FindCamera(ref camera));
            }
            finally
            {
                Environment.SetEnvironmentVariable("GPATH", null);
                // Init runs again with GPATH cleared, before the folder it named is deleted.
                new GBasic.GBGlobal().GB.Init(ref batch, ref message, ref channel);
                Directory.Delete(gPath, true);
            }
        }
    }
}
