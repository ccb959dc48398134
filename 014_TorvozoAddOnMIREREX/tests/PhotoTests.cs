/*
 * Drives the example host's photo window through its commands, the clipboard and its drag-and-drop
 * handlers, then checks the size and resolution of the photo it keeps. Each test gets a fresh
 * window and a fresh temporary folder from the constructor and writes its input pictures there
 * with Picture. Dispose closes the window and deletes the folder with all its files. Drag calls
 * the panel's protected drag handlers by reflection, so drops are tested without a real mouse
 * drag.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Torvozo.AddOnMIREREX.Example;
using Xunit;

namespace Torvozo.AddOnMIREREX.Tests
{
    public class PhotoTests : IDisposable
    {
        /// <summary>
        /// A new GUID in "N" form (32 hex digits, no dashes) for each test instance keeps test runs
        /// from sharing a folder.
        /// </summary>
        private readonly string _dir = Path.Combine(Path.GetTempPath(), "photo" + Guid.NewGuid().ToString("N"));
        private readonly HostWindow _window = new HostWindow(null);

        public PhotoTests()
        {
            Directory.CreateDirectory(_dir);
            // Show followed by DoEvents lets the window create its controls and process pending
            // messages before a test sends any command.
            _window.Show();
            Application.DoEvents();
        }

        public void Dispose()
        {
            _window.Close();
            Directory.Delete(_dir, true);
        }

        private string Picture(string name, int width, int height)
        {
            string file = Path.Combine(_dir, name);
            using (Bitmap b = new Bitmap(width, height))
                b.Save(file, System.Drawing.Imaging.ImageFormat.Png);
            return file;
        }

        private void Drag(string handler, DragEventArgs e)
        {
            // The search by control name is recursive, and indexing [0] throws if no control of
            // that name exists.
            Control panel = _window.PhotoControl.Controls.Find("panelCapturedPhoto", true)[0];
            // OnDragEnter and OnDragDrop are protected members of Control, so they are looked up
            // as non-public instance methods and invoked on the panel with the prepared event.
            typeof(Control).GetMethod(handler, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(panel, new object[] { e });
        }

        private static DragEventArgs Drop(IDataObject data)
        {
            // Key state and coordinates are zero, every effect is allowed and the current effect
            // starts as None, so a handler that refuses the data leaves the effect at None.
            return new DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None);
        }

        [Fact]
        public void WindowHasTitleIconAndDefinitionFromTheDataBase()
        {
            Assert.Equal("Photo", _window.Text);
            Assert.NotNull(_window.Icon);
            Assert.StartsWith("Take a photo", _window.Manager.DefinitionText);
            Assert.Equal(new Size(32, 32), _window.Manager.DefinitionImage.Size);
        }

        [Fact]
        public void CaptureTakesA210x240PhotoAt300Dpi()
        {
            _window.Run("capture", null);

            Assert.Equal(new Size(210, 240), _window.PhotoControl.Photo.Size);
            Assert.Equal(300f, _window.PhotoControl.Photo.HorizontalResolution);
            Assert.Equal(1, _window.PhotoChanges);
        }

        [Fact]
        public void LoadSaveCopyRemoveAndAFailedSave()
        {
            _window.Run("load", Picture("wide.png", 500, 400));
            // 500x400 fits the 210x240 frame at factor min(210/500, 240/400) = 0.42, which gives
            // 210x168.
            Assert.Equal(new Size(210, 168), _window.PhotoControl.Photo.Size);

            string saved = Path.Combine(_dir, "saved.jpg");
            _window.Run("save", saved);
            using (Image img = Image.FromFile(saved))
                Assert.Equal(new Size(210, 168), img.Size);

            _window.Run("copy", null);
            Assert.True(Clipboard.ContainsImage());

            _window.Run("remove", null);
            Assert.Null(_window.PhotoControl.Photo);

            _window.Run("save", Path.Combine(_dir, "none.jpg"));
            // With no photo left, the save records exactly one message.
            Assert.Single(_window.Messages);
        }

        [Fact]
        public void PasteTakesTheFirstFileOfAFileList()
        {
            var files = new System.Collections.Specialized.StringCollection { Picture("tall.png", 400, 600), Picture("wide.png", 500, 400) };
            Clipboard.SetFileDropList(files);

            _window.Run("paste", null);

            // Only tall.png, the first entry, is used: 400x600 scaled by min(0.525, 0.4) = 0.4
            // gives 160x240.
            Assert.Equal(new Size(160, 240), _window.PhotoControl.Photo.Size);
        }

        [Fact]
        public void DropTakesABitmapOrAPictureFileAndNothingElse()
        {
            var text = new DataObject(DataFormats.Text, "hello");
            DragEventArgs enter = Drop(text);
            Drag("OnDragEnter", enter);
            Assert.Equal(DragDropEffects.None, enter.Effect);

            Drag("OnDragDrop", Drop(new DataObject(DataFormats.Bitmap, new Bitmap(400, 600))));
            Assert.Equal(new Size(160, 240), _window.PhotoControl.Photo.Size);

            string notPicture = Path.Combine(_dir, "note.txt");
            File.WriteAllText(notPicture, "not a picture");
            Drag("OnDragDrop", Drop(new DataObject(DataFormats.FileDrop, new[] { notPicture })));
            Assert.Equal(new Size(160, 240), _window.PhotoControl.Photo.Size);
            // The change count stays at 1 because only the bitmap drop changed the photo, and the
            // rejected text file did not.
            Assert.Equal(1, _window.PhotoChanges);
        }

        /// <summary>
        /// The third case is limited by width: factor 210/300 = 0.7 applied to 300x310 gives
        /// 210x217.
        /// </summary>
        [Theory]
        [InlineData(500, 400, 210, 168)]
        [InlineData(400, 600, 160, 240)]
        [InlineData(300, 310, 210, 217)]
        public void ResizePhotoFitsTheFrame(int width, int height, int fitWidth, int fitHeight)
        {
            using (Image res = ControlPhoto.ResizePhoto(new Bitmap(width, height)))
            {
                Assert.Equal(new Size(fitWidth, fitHeight), res.Size);
                Assert.Equal(300f, res.VerticalResolution);
            }
        }
    }
}
