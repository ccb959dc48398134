/*
 * Provides a photo editor control with a live webcam preview on the left and the current photo on
 * the right, plus buttons to capture, load, save, copy, paste and remove. Captures are cropped
 * from the preview frame to a 210x240 portrait. Pasted, dropped or loaded images are scaled by
 * ResizePhoto to fit that frame. All of them pass through the Photo setter, which disposes the old
 * image, refreshes the displayed copy and label, and raises PhotoChanged. StartCamera opens the
 * camera and SetVideoSize sizes it; StopCamera closes it when the parent form closes, when the
 * control leaves its form, or on disposal.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Windows.Forms;
using Torvozo.Internationalization;
using TorvoZo.Resources;
using Torvozo.WebCam;
using GDevice;

namespace Torvozo.AddOnMIREREX
{
    public class ControlPhoto : UserControl
    {
        /// <summary>
        /// Message domain in the localization database for this control's texts; the enum values
        /// below are message numbers within it.
        /// </summary>
        const int _cLocalizationDomain = 1;

        /// <summary>
        /// Shared by every instance and created once when the type is first used.
        /// </summary>
        static GGDevice GDev = new GDevice.GDevGlobal().GDev;
        static GCamera _camera = null;
        /// <summary>
        /// Lazily builds the camera settings once per process. When the device layer fails to
        /// initialize or FindCamera reports failure, a blank GCamera is kept instead, so the getter
        /// never returns null.
        /// </summary>
        static GCamera Camera
        {
            get
            {
                if (_camera != null)
                    return _camera;

                _camera = new GCamera();
                if (GDev.Init())
                {
                    if (!GDev.FindCamera(ref _camera))
                        _camera = new GCamera();
                }
                return _camera;
            }
        }

        #region Local types

        
        /// <summary>
        /// Message numbers follow declaration order, from Video as 0 to ImageFiles as 10, and are
        /// passed as ints to the lookup.
        /// </summary>
        private enum LocalizationEnum
        {
            Video,
            Photo,
            Capture,
            Load,
            SaveAs,
            Copy,
            Paste,
            Remove,
            OpenFileDialogTitle,
            SaveFileDialogTitle,
            ImageFiles
        }
        #endregion

        #region Local variables

        /// <summary>
        /// Current image returned by Photo; this control owns it unless it is the original image
        /// passed to the constructor.
        /// </summary>
        private Image _photo;
        /// <summary>
        /// Region of the camera frame, in frame pixels, that SetVideoSize computes and that capture
        /// crops to.
        /// </summary>
        private Rectangle _rectCapture;
        /// <summary>
        /// Target photo size in pixels; its 7:8 ratio also fixes the shape of the crop rectangle.
        /// </summary>
        private const int _cPhotoWidth = 210;
        private const int _cPhotoHeight = 240;

        /// <summary>
        /// Caller-supplied image, remembered so the Photo setter never disposes it.
        /// </summary>
        private Image _originalPhoto; 
        /// <summary>
        /// Form whose FormClosed event is subscribed, tracked so the handler can be removed when
        /// the parent changes.
        /// </summary>
        private Form _myParent;
        /// <summary>
        /// Open webcam, or null while stopped; StartCamera returns early when it is set.
        /// </summary>
        private IWebCam _cam;
        private IContainer components;

        private Panel panelPhoto;
        private Panel panelButtonPicture;
        private ToolStrip toolStripButtonPicture;
        private Label labelPicture;
        private Label labelVideo;
        private ToolStripButton buttonCapture;
        private ToolStripButton buttonLoad;
        private ToolStripButton buttonCopy;
        private ToolStripButton buttonRemove;
        private ToolStripButton buttonPaste;
        private Panel panelCapturedPhoto;
        private ToolStripButton buttonSaveAs;
        private Panel panelCapture;
        private Panel panelPreview;

        #endregion

        /// <summary>
        /// Looks up a text in domain 1 of this assembly's localization database.
        /// </summary>
        private static string FindMessage(LocalizationEnum localizationNumber)
        {
            return LocalizedText.MyInstance.GetLocalizedText(MyLocalization.MdbFileName, _cLocalizationDomain, (int)localizationNumber);
        }

        public ControlPhoto()
            : this(null)
        {
        }

        /// <summary>
        /// Designer icons are disposed before being replaced with 32x32 resource bitmaps, and texts
        /// are set only at run time. Photo is assigned last, so the initial image goes through the
        /// setter and fills the label and preview.
        /// </summary>
        public ControlPhoto(Image originalPhoto)
        {
            InitializeComponent();

            // set texts
            if (!DesignMode)
            {
                // set line title
                labelPicture.Text = FindMessage(LocalizationEnum.Photo) + LocalizedText.Colon;
                labelVideo.Text = FindMessage(LocalizationEnum.Video) + LocalizedText.Colon;

                // set button titles and icons
                buttonCapture.ToolTipText = FindMessage(LocalizationEnum.Capture);
                if (buttonLoad.Image != null) buttonLoad.Image.Dispose();
                buttonLoad.Image = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.Load", 32, 32);
                buttonLoad.ToolTipText = FindMessage(LocalizationEnum.Load);
                if (buttonSaveAs.Image != null) buttonSaveAs.Image.Dispose();
                buttonSaveAs.Image = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.SaveAs", 32, 32);
                buttonSaveAs.ToolTipText = FindMessage(LocalizationEnum.SaveAs);
                if (buttonCopy.Image != null) buttonCopy.Image.Dispose();
                buttonCopy.Image = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.Copy", 32, 32);
                buttonCopy.ToolTipText = FindMessage(LocalizationEnum.Copy);
                if (buttonPaste.Image != null) buttonPaste.Image.Dispose();
                buttonPaste.Image = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.Paste", 32, 32);
                buttonPaste.ToolTipText = FindMessage(LocalizationEnum.Paste);
                if (buttonRemove.Image != null) buttonRemove.Image.Dispose();
                buttonRemove.Image = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.Delete", 32, 32);
                buttonRemove.ToolTipText = FindMessage(LocalizationEnum.Remove);
            }
            
            _originalPhoto = originalPhoto;
            Photo = _originalPhoto;
        }

        /// <summary>
        /// Changed only through the private setter; outside code reads it and listens to
        /// PhotoChanged.
        /// </summary>
        public Image Photo
        {
            get { return _photo; }
            private set
            {
                // dispose my copy of previous picture if not original picture
                if (Photo != null)
                {
                    // The constructor's image belongs to the caller, so only images this control
                    // created are disposed.
                    if (_originalPhoto == null || Photo != _originalPhoto)
                        Photo.Dispose();
                }
                _photo = value;
                // set background image
                if (panelCapturedPhoto.BackgroundImage != null)
                {
                    panelCapturedPhoto.BackgroundImage.Dispose();
                    panelCapturedPhoto.BackgroundImage = null;
                }
                if (Photo != null)
                {
                    // The panel gets its own copy, disposed on the next change or in Dispose, so
                    // it never shares the Photo instance.
                    panelCapturedPhoto.BackgroundImage = new Bitmap(Photo);
                }
                else panelCapturedPhoto.BackgroundImage = null;
                // set line title
                labelPicture.Text = FindMessage(LocalizationEnum.Photo) + LocalizedText.Colon;
                if (Photo != null)
                {
                    // For example, a captured photo appends " 210x240 [300dpi]"; with 300 and 150
                    // dpi the bracket reads "[300x150 dpi]".
                    labelPicture.Text += " " + Photo.Width.ToString() + "x" + Photo.Height.ToString();
                    labelPicture.Text += " [" + Photo.HorizontalResolution.ToString("0");
                    if (Photo.HorizontalResolution != Photo.VerticalResolution)
                        labelPicture.Text += "x" + Photo.VerticalResolution.ToString("0") + " ";
                    labelPicture.Text += "dpi]";
                }
                // fire event
                if (PhotoChanged != null)
                    PhotoChanged(this, EventArgs.Empty);
            }
        }

        public event EventHandler PhotoChanged;

        /// <summary>
        /// Opens the configured webcam into panelPreview and starts the preview; a second call
        /// while running does nothing. When no device exists, the early return skips the final
        /// enable, so capture stays disabled; it also stays disabled when opening throws.
        /// </summary>
        public void StartCamera()
        {
            CheckPanelSize(panelCapture);
            CheckPanelSize(panelCapturedPhoto);
            if (_cam != null)
                return;

            buttonCapture.Enabled = false;
            try
            {
                IWebCamDevice[] allDevices;
                // The camera setting chooses between the DirectShow and VfW device lists.
                if (Camera.DirectShow)
                    allDevices = DShowDevice.GetAllDevices();
                else
                    allDevices = VfwDevice.GetAllDevices();

                if (allDevices == null || allDevices.Length == 0)
                    return;

                IWebCamDevice foundDevice = null;
                // Prefers the device whose index equals the configured driver number, otherwise
                // the first device.
                foreach (IWebCamDevice device in allDevices)
                    if (device.Index == Camera.NumDriver)
                    {
                        foundDevice = device;
                        break;
                    }

                if (foundDevice == null)
                    foundDevice = allDevices[0];

                _cam = foundDevice.CreateWebCam(panelPreview);

                SetVideoSize();
                _cam.StartPreview();
            }
            catch
            {
                // Releases any partly opened webcam so _cam is null and capture stays disabled.
                StopCamera();
            }

            buttonCapture.Enabled = (_cam != null);
        }

        /// <summary>
        /// Errors from Dispose are ignored, so the field is cleared and capture disabled in every
        /// case.
        /// </summary>
        public void StopCamera()
        {
            if (_cam != null)
            {
                try
                {
                    _cam.Dispose();
                }
                catch
                {
                }
                _cam = null;
            }
            buttonCapture.Enabled = false;
        }

        private void CheckPanelSize(Control ctrl)
        {
        }

        /// <summary>
        /// Fits the crop rectangle to the camera frame and positions the preview. For DirectShow
        /// cameras not already at 320x240, it tries that size, then 360x288, and if both fail it
        /// restores the size read first. The crop is the largest 7:8 rectangle centred in the
        /// frame. For a 320x240 frame, kX=1.52 and kY=1, so k=1 and the crop is 210x240 at (55,0).
        /// The preview panel then moves to (-55,0), so panelCapture shows exactly the crop area.
        /// </summary>
        private void SetVideoSize()
        {
            Size realSize;
            Size normalSize = new System.Drawing.Size(320, _cPhotoHeight);
            try
            {
                realSize = _cam.FrameSize;
            }
            catch { realSize = normalSize; }
            if (_cam is DShowCapture && (realSize != normalSize))
            {
                try
                {
                    _cam.FrameSize = new Size(320, _cPhotoHeight);
                    realSize = _cam.FrameSize;
                }
                catch
                {
                    try
                    {
                        _cam.FrameSize = new Size(360, 288);
                        realSize = _cam.FrameSize;
                    }
                    catch
                    {
                        _cam.FrameSize = realSize;
                    }
                }
            }
            
            float kX = ((float)realSize.Width) / _cPhotoWidth;
            float kY = ((float)realSize.Height) / _cPhotoHeight;
            float k = Math.Min(kX, kY);
            int tmpX = (int)(_cPhotoWidth * k);
            int tmpY = (int)(_cPhotoHeight * k);
            _rectCapture = new Rectangle((realSize.Width - tmpX) / 2, (realSize.Height - tmpY) / 2, tmpX, tmpY);

            panelPreview.Size = realSize;
            panelPreview.Location = new Point(-_rectCapture.Left, -_rectCapture.Top);
            // Scaling by 1/k brings the crop height back to 240 screen pixels. For 640x480, k=2
            // and the crop is (110,0,420,480); the panel's location (-110,0) and size are halved
            // to (-55,0) and 320x240.
            float k2 = 1 / k;
            panelPreview.Scale(new SizeF(k2, k2));
        }

        /// <summary>
        /// Moves the FormClosed subscription to the new parent form so that closing it stops the
        /// camera; with no parent form the camera stops immediately.
        /// </summary>
        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);

            if (_myParent != null)
                _myParent.FormClosed -= new FormClosedEventHandler(MyParent_FormClosed);
            _myParent = ParentForm;
            if (_myParent != null)
            {
                _myParent.FormClosed += new FormClosedEventHandler(MyParent_FormClosed);
            }
            else StopCamera();
        }

        private void MyParent_FormClosed(object sender, EventArgs e)
        {
            StopCamera();
        }

        #region Actions

        /// <summary>
        /// Crops _rectCapture from the frame into a 210x240 bitmap at 300 dpi and makes it the
        /// Photo. A capture that throws or returns null leaves Photo unchanged.
        /// </summary>
        private void buttonCapture_Click(object sender, EventArgs e)
        {
            Bitmap bmp = null;

            try
            {
                bmp = _cam.CaptureBitmap();
            }
            catch
            {
                return;
            }

            if (bmp == null)
                return;

            Bitmap res = new Bitmap(_cPhotoWidth, _cPhotoHeight);
            using (Graphics g = Graphics.FromImage(res))
            {
                g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                g.DrawImage(bmp, new Rectangle(0, 0, res.Width, res.Height), _rectCapture, GraphicsUnit.Pixel);
            }
            res.SetResolution(300.0f, 300.0f);

            Photo = res;
        }
        private void buttonCopy_Click(object sender, EventArgs e)
        {
            if (Photo == null)
                return;
            Clipboard.Clear();
            Clipboard.SetImage(Photo);
        }
        private void buttonPaste_Click(object sender, EventArgs e)
        {
            // A clipboard image takes priority over a file list, and only the first listed file is
            // loaded. The pasted image is disposed after ResizePhoto has drawn it into a new
            // bitmap.
            if (Clipboard.ContainsImage())
                using (Image im = Clipboard.GetImage())
                {
                    Photo = ResizePhoto(im);
                }
            else if (Clipboard.ContainsFileDropList())
            {
                System.Collections.Specialized.StringCollection scList = Clipboard.GetFileDropList();
                if (scList != null && scList.Count > 0)
                    UpdatePhotoFromFile(scList[0]);
            }
        }
        private void buttonLoad_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog openFileDialog = new OpenFileDialog())
            {
                openFileDialog.Multiselect = false;
                // The fifth filter accepts all four extensions; FilterIndex 2 preselects JPEG.
                openFileDialog.Filter = "Bitmap (*.bmp)|*.bmp|Jpeg (*.jpg)|*.jpg|Gif (*.gif)|*.gif|Png (*.png)|*.png|" +
                    FindMessage( LocalizationEnum.ImageFiles) + " (*.bmp,*.jpg,*.gif,*.png)|*.bmp;*.jpg;*.gif;*.png";

                openFileDialog.FilterIndex = 2;
                openFileDialog.Title = FindMessage(LocalizationEnum.OpenFileDialogTitle);

                if (openFileDialog.ShowDialog() == DialogResult.OK)
                {
                    UpdatePhotoFromFile(openFileDialog.FileName);
                }
            }
        }
        /// <summary>
        /// Writes Photo to the chosen file in the format of the selected filter: 1 BMP, 2 JPEG, 3
        /// GIF, 4 PNG. Any exception is shown in an error message box captioned with the parent
        /// form's title when there is one.
        /// </summary>
        private void buttonSaveAs_Click(object sender, EventArgs e)
        {
            using (SaveFileDialog f = new SaveFileDialog())
            {
                f.Filter = "Bitmap (*.bmp)|*.bmp|Jpeg (*.jpg)|*.jpg|Gif (*.gif)|*.gif|Png (*.png)|*.png";
                f.FilterIndex = 2;
                f.Title = FindMessage(LocalizationEnum.SaveFileDialogTitle);

                if (f.ShowDialog() == DialogResult.OK)
                {
                    if (string.IsNullOrEmpty(f.FileName))
                        return;

                    Stream s = f.OpenFile();

                    try
                    {
                        switch (f.FilterIndex)
                        {
                            case 1:
                                Photo.Save(s, System.Drawing.Imaging.ImageFormat.Bmp);
                                break;
                            case 2:
                                Photo.Save(s, System.Drawing.Imaging.ImageFormat.Jpeg);
                                break;
                            case 3:
                                Photo.Save(s, System.Drawing.Imaging.ImageFormat.Gif);
                                break;
                            case 4:
                                Photo.Save(s, System.Drawing.Imaging.ImageFormat.Png);
                                break;
                        }
                        s.Close();
                    }
                    catch (Exception ex)
                    {
                        TorvoZo.Windows.Forms.StandardMessageBoxParameter st =
                            new TorvoZo.Windows.Forms.StandardMessageBoxParameter();
                        st.Owner = ParentForm;
                        if (ParentForm != null)
                            st.Caption = ParentForm.Text;
                        st.StandardMessageBoxIcon = StandardMessageBoxIcon.Error;
                        st.Text = ex.Message;
                        st.StandardMessageBoxButtons = StandardMessageBoxButtons.OK;
                        st.StandardDefaultButton = StandardMessageBoxButtons.OK;
                        TorvoZo.Windows.Forms.StandardMessageBox.Show(st);
                    }
                    finally
                    {
                        if (s != null)
                        {
                            s.Close();
                            s.Dispose();
                        }
                    }
                }
            }
        }
        private void buttonRemove_Click(object sender, EventArgs e)
        {
            Photo = null;
        }

        /// <summary>
        /// Bitmaps and file drops are accepted as a copy; anything else shows the no-drop cursor.
        /// </summary>
        private void panelCapturedPhoto_DragEnter(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(DataFormats.Bitmap) || e.Data.GetDataPresent(DataFormats.FileDrop))
                e.Effect = DragDropEffects.Copy;
            else e.Effect = DragDropEffects.None;
        }

        /// <summary>
        /// Bitmap data is used before a file list. A file drop may be a single string or an array,
        /// and only its first name is used; any other payload leaves the name empty, which
        /// UpdatePhotoFromFile ignores.
        /// </summary>
        private void panelCapturedPhoto_DragDrop(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(DataFormats.Bitmap))
            {
                using (Image img = (Image)e.Data.GetData(DataFormats.Bitmap))
                {
                    Photo = ResizePhoto(img);
                }
            }
            else if (e.Data.GetDataPresent(DataFormats.FileDrop))
            {
                string name = string.Empty;
                object obj = e.Data.GetData(DataFormats.FileDrop);
                if (obj is string)
                    name = obj.ToString();
                else if (obj is string[])
                    name = ((string[])obj)[0];

                UpdatePhotoFromFile(name);
            }
        }

        /// <summary>
        /// Loads an image file, resizes it and makes it the Photo. Empty paths, missing files and
        /// unreadable images leave Photo unchanged because every error is swallowed. The stream
        /// stays open while resizing, as GDI+ needs the source stream for an image made by
        /// Image.FromStream.
        /// </summary>
        private void UpdatePhotoFromFile(string filePath)
        {
            if (string.IsNullOrEmpty(filePath) || !File.Exists(filePath))
                return;

            try
            {
                using (FileStream stream = new FileStream(filePath, FileMode.Open, FileAccess.Read))
                {
                    using (Image img = Image.FromStream(stream))
                    {
                        Photo = ResizePhoto(img);
                    }

                    stream.Close();
                }
            }
            catch
            {
            }
        }

        // change size to fit the photo frame
        public static Image ResizePhoto(Image photo)
        {
            // Scales to the largest size that fits 210x240 and keeps the aspect ratio, with
            // integer division truncating. For example, 640x480 gives 210x157, 300x600 gives
            // 120x240, and 100x100 becomes 210x210 through the width check. The result is a new
            // 300-dpi bitmap, and the source is left to the caller.
            int height = 0, width = 0;
            if (photo.Width > photo.Height)
            {
                width = _cPhotoWidth;
                height = photo.Height * _cPhotoWidth / photo.Width;
                if (height > _cPhotoHeight)
                {
                    height = _cPhotoHeight;
                    width = photo.Width * _cPhotoHeight / photo.Height;
                }
            }
            else
            {
                height = _cPhotoHeight;
                width = photo.Width * _cPhotoHeight / photo.Height;
                if (width > _cPhotoWidth)
                {
                    width = _cPhotoWidth;
                    height = photo.Height * _cPhotoWidth / photo.Width;
                }
            }
            Bitmap res = new Bitmap(width, height);
            res.SetResolution(300.0f, 300.0f);
            using (Graphics g = Graphics.FromImage(res))
            {
                g.InterpolationMode = InterpolationMode.HighQualityBilinear;
                g.DrawImage(photo, 0, 0, width, height);
            }
            return res;
        }
        #endregion

        #region Overrides
        /// <summary>
        /// Space triggers a capture while the capture button is enabled; other keys go to the base
        /// handler.
        /// </summary>
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if ((e.KeyChar == ' ') && buttonCapture.Enabled)
                buttonCapture_Click(this, EventArgs.Empty);
            else base.OnKeyPress(e);
        }
        #endregion

        #region Dispose

        /// <summary>
        /// Besides the designer components, this stops the camera and disposes the panel's
        /// background copy of the photo.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null)) components.Dispose();
            base.Dispose(disposing);
            StopCamera();
            if (panelCapturedPhoto.BackgroundImage != null)
                panelCapturedPhoto.BackgroundImage.Dispose();
        }

        #endregion


        #region Component initialization

        /// <summary>
        /// Designer layout: panelPreview sits inside the bordered panelCapture, which clips it once
        /// SetVideoSize shifts and scales it. panelCapturedPhoto zooms the photo copy and accepts
        /// drops, and the six toolbar buttons stack vertically between the two panels.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ControlPhoto));
            this.panelPhoto = new System.Windows.Forms.Panel();
            this.panelCapture = new System.Windows.Forms.Panel();
            this.panelPreview = new System.Windows.Forms.Panel();
            this.panelCapturedPhoto = new System.Windows.Forms.Panel();
            this.panelButtonPicture = new System.Windows.Forms.Panel();
            this.toolStripButtonPicture = new System.Windows.Forms.ToolStrip();
            this.buttonCapture = new System.Windows.Forms.ToolStripButton();
            this.buttonLoad = new System.Windows.Forms.ToolStripButton();
            this.buttonSaveAs = new System.Windows.Forms.ToolStripButton();
            this.buttonCopy = new System.Windows.Forms.ToolStripButton();
            this.buttonPaste = new System.Windows.Forms.ToolStripButton();
            this.buttonRemove = new System.Windows.Forms.ToolStripButton();
            this.labelPicture = new System.Windows.Forms.Label();
            this.labelVideo = new System.Windows.Forms.Label();
            this.panelPhoto.SuspendLayout();
            this.panelCapture.SuspendLayout();
            this.panelButtonPicture.SuspendLayout();
            this.toolStripButtonPicture.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelPhoto
            // 
            this.panelPhoto.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.panelPhoto.Controls.Add(this.panelCapture);
            this.panelPhoto.Controls.Add(this.panelCapturedPhoto);
            this.panelPhoto.Controls.Add(this.panelButtonPicture);
            this.panelPhoto.Controls.Add(this.labelPicture);
            this.panelPhoto.Controls.Add(this.labelVideo);
            this.panelPhoto.Location = new System.Drawing.Point(1, 0);
            this.panelPhoto.Name = "panelPhoto";
            this.panelPhoto.Size = new System.Drawing.Size(617, 470);
            this.panelPhoto.TabIndex = 15;
            // 
            // panelCapture
            // 
            this.panelCapture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelCapture.Controls.Add(this.panelPreview);
            this.panelCapture.Location = new System.Drawing.Point(33, 30);
            this.panelCapture.Name = "panelCapture";
            this.panelCapture.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.panelCapture.Size = new System.Drawing.Size(212, 242);
            this.panelCapture.TabIndex = 21;
            // 
            // panelPreview
            // 
            this.panelPreview.Location = new System.Drawing.Point(49, 76);
            this.panelPreview.Name = "panelPreview";
            this.panelPreview.Size = new System.Drawing.Size(98, 79);
            this.panelPreview.TabIndex = 0;
            // 
            // panelCapturedPhoto
            // 
            this.panelCapturedPhoto.AllowDrop = true;
            this.panelCapturedPhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom;
            this.panelCapturedPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panelCapturedPhoto.Location = new System.Drawing.Point(375, 30);
            this.panelCapturedPhoto.Name = "panelCapturedPhoto";
            this.panelCapturedPhoto.Size = new System.Drawing.Size(214, 244);
            this.panelCapturedPhoto.TabIndex = 20;
            this.panelCapturedPhoto.DragDrop += new System.Windows.Forms.DragEventHandler(this.panelCapturedPhoto_DragDrop);
            this.panelCapturedPhoto.DragEnter += new System.Windows.Forms.DragEventHandler(this.panelCapturedPhoto_DragEnter);
            // 
            // panelButtonPicture
            // 
            this.panelButtonPicture.Controls.Add(this.toolStripButtonPicture);
            this.panelButtonPicture.Location = new System.Drawing.Point(290, 30);
            this.panelButtonPicture.Name = "panelButtonPicture";
            this.panelButtonPicture.Size = new System.Drawing.Size(40, 240);
            this.panelButtonPicture.TabIndex = 15;
            // 
            // toolStripButtonPicture
            // 
            this.toolStripButtonPicture.AutoSize = false;
            this.toolStripButtonPicture.BackColor = System.Drawing.Color.Transparent;
            this.toolStripButtonPicture.Dock = System.Windows.Forms.DockStyle.None;
            this.toolStripButtonPicture.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStripButtonPicture.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.buttonCapture,
            this.buttonLoad,
            this.buttonSaveAs,
            this.buttonCopy,
            this.buttonPaste,
            this.buttonRemove});
            this.toolStripButtonPicture.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow;
            this.toolStripButtonPicture.Location = new System.Drawing.Point(0, 0);
            this.toolStripButtonPicture.Name = "toolStripButtonPicture";
            this.toolStripButtonPicture.RenderMode = System.Windows.Forms.ToolStripRenderMode.System;
            this.toolStripButtonPicture.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.toolStripButtonPicture.Size = new System.Drawing.Size(40, 308);
            this.toolStripButtonPicture.Stretch = true;
            this.toolStripButtonPicture.TabIndex = 0;
            // 
            // buttonCapture
            // 
            this.buttonCapture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonCapture.Image = ((System.Drawing.Image)(resources.GetObject("buttonCapture.Image")));
            this.buttonCapture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonCapture.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonCapture.Name = "buttonCapture";
            this.buttonCapture.Size = new System.Drawing.Size(38, 36);
            this.buttonCapture.Click += new System.EventHandler(this.buttonCapture_Click);
            // 
            // buttonLoad
            // 
            this.buttonLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonLoad.Image = ((System.Drawing.Image)(resources.GetObject("buttonLoad.Image")));
            this.buttonLoad.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonLoad.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonLoad.Name = "buttonLoad";
            this.buttonLoad.Size = new System.Drawing.Size(38, 36);
            this.buttonLoad.Click += new System.EventHandler(this.buttonLoad_Click);
            // 
            // buttonSaveAs
            // 
            this.buttonSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonSaveAs.Image = ((System.Drawing.Image)(resources.GetObject("buttonSaveAs.Image")));
            this.buttonSaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonSaveAs.Name = "buttonSaveAs";
            this.buttonSaveAs.Size = new System.Drawing.Size(38, 36);
            this.buttonSaveAs.Click += new System.EventHandler(this.buttonSaveAs_Click);
            // 
            // buttonCopy
            // 
            this.buttonCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonCopy.Image = ((System.Drawing.Image)(resources.GetObject("buttonCopy.Image")));
            this.buttonCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonCopy.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonCopy.Name = "buttonCopy";
            this.buttonCopy.Size = new System.Drawing.Size(38, 36);
            this.buttonCopy.Click += new System.EventHandler(this.buttonCopy_Click);
            // 
            // buttonPaste
            // 
            this.buttonPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonPaste.Image = ((System.Drawing.Image)(resources.GetObject("buttonPaste.Image")));
            this.buttonPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonPaste.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonPaste.Name = "buttonPaste";
            this.buttonPaste.Size = new System.Drawing.Size(38, 36);
            this.buttonPaste.Click += new System.EventHandler(this.buttonPaste_Click);
            // 
            // buttonRemove
            // 
            this.buttonRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.buttonRemove.Image = ((System.Drawing.Image)(resources.GetObject("buttonRemove.Image")));
            this.buttonRemove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.buttonRemove.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(38, 36);
            this.buttonRemove.Click += new System.EventHandler(this.buttonRemove_Click);
            // 
            // labelPicture
            // 
            this.labelPicture.AutoSize = true;
            this.labelPicture.Location = new System.Drawing.Point(375, 14);
            this.labelPicture.Name = "labelPicture";
            this.labelPicture.Size = new System.Drawing.Size(43, 13);
            this.labelPicture.TabIndex = 16;
            this.labelPicture.Text = "Picture:";
            // 
            // labelVideo
            // 
            this.labelVideo.AutoSize = true;
            this.labelVideo.Location = new System.Drawing.Point(30, 14);
            this.labelVideo.Name = "labelVideo";
            this.labelVideo.Size = new System.Drawing.Size(37, 13);
            this.labelVideo.TabIndex = 13;
            this.labelVideo.Text = "Video:";
            // 
            // ControlPhoto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.Controls.Add(this.panelPhoto);
            this.Name = "ControlPhoto";
            this.Size = new System.Drawing.Size(618, 471);
            this.panelPhoto.ResumeLayout(false);
            this.panelPhoto.PerformLayout();
            this.panelCapture.ResumeLayout(false);
            this.panelButtonPicture.ResumeLayout(false);
            this.toolStripButtonPicture.ResumeLayout(false);
            this.toolStripButtonPicture.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
