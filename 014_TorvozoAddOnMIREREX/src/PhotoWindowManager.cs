/*
 * Sets up the photo secondary window's title, icon, empty header and definition entry. Its texts
 * come from domain 0 of this assembly's localization database, and one picture resource supplies
 * both the icon and a 32x32 bitmap.
 */
using System.Drawing;
using Torvozo.Internationalization;
using TorvoZo.Windows.Forms;
using TorvoZo.Resources;

namespace Torvozo.AddOnMIREREX
{
    public class PhotoWindowManager : SecondaryWindowManager
    {
        private const int _cLocalizationDomain = 0;
       
        /// <summary>
        /// TitleBar and Definition are message numbers 0 and 1.
        /// </summary>
        private enum LocalizationEnum
        {
            TitleBar,
            Definition,
        }

        private static string FindMessage(LocalizationEnum localizationNumber)
        {
            return LocalizedText.MyInstance.GetLocalizedText(MyLocalization.MdbFileName, _cLocalizationDomain, (int)localizationNumber);
        }
        private Icon _defaultIcon = ResourceAccessorNew.MyInstance.GetIcon("TorvoZo.Resources.Actions.Picture-New");
        private Image _defaultImage = ResourceAccessorNew.MyInstance.GetBitmap("TorvoZo.Resources.Actions.Picture-New", 32, 32);

        public PhotoWindowManager()
        {
            TitleIcon = _defaultIcon;
            TitleText = FindMessage(LocalizationEnum.TitleBar);
            ControlHeader = string.Empty;

            DefinitionImage = _defaultImage;
            DefinitionText = FindMessage(LocalizationEnum.Definition);
        }

        /// <summary>
        /// The icon and bitmap are disposed only on explicit disposal and only while Disposed is
        /// unset, before the base releases its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (!Disposed)
            {
                if (disposing)
                {
                    if (_defaultIcon != null) _defaultIcon.Dispose();
                    if (_defaultImage != null) _defaultImage.Dispose();
                }
            }

            base.Dispose(disposing);
        }
    }
}
