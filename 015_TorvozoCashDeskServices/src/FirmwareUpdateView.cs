/*
 * Serializable BaseView data holder for one firmware update: a device number, a sub-device string,
 * current and new version strings and a file name.
 */
using System;
using Torvozo.Services;

namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class FirmwareUpdateView : BaseView
    {
        public FirmwareUpdateView(): base()
        {
        }

        public int DeviceId { get; set; }
        public string SubDeviceId { get; set; }
        public string CurrentVersion { get; set; }
        public string NewVersion { get; set; }
        public string Filename { get; set; }
    }
}
