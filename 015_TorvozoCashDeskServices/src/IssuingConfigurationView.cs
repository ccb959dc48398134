/*
 * Serializable ConfigurationView holding the issuing settings for one settings level: printer
 * choice and connection, print and erase intensities, feed positions, per-media configuration
 * arrays and barcode options. Every constructor requires a SettingsLevelEnum and chains to the
 * twelve-argument one. That constructor hands id, representation and level to the base class and
 * assigns the printer, intensity and eject values.
 */
using Torvozo.Services;

namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class IssuingConfigurationView : Torvozo.Services.ConfigurationView
    {
        /// <summary>
        /// Uses a new Guid string as Id and an empty StringRepresentation, then takes the defaults
        /// from the next constructor.
        /// </summary>
        public IssuingConfigurationView(Torvozo.Services.SettingsLevelEnum level) : 
                this(System.Guid.NewGuid().ToString(), string.Empty, level)
        {
        }

        /// <summary>
        /// Defaults are a local printer, empty printer type, port and server strings, an intensity
        /// of 100 for keycard print, keycard erase and barcode print, and soft eject and
        /// erase-before-issuing both off.
        /// </summary>
        public IssuingConfigurationView(string id, string stringRepresentation, Torvozo.Services.SettingsLevelEnum level) : 
                this(id, stringRepresentation, level, true, string.Empty, string.Empty, string.Empty, 100, 100, 100, false, false)
        {
        }

        public IssuingConfigurationView(string id, string stringRepresentation, Torvozo.Services.SettingsLevelEnum level, bool useLocalPrinter, string printerTypeId, string printerPortId, string printerServer, int keycardPrintIntensity, int keycardEraseIntensity, int barcodePrintIntensity, bool ticketSoftEject, bool eraseImprintBeforeIssuing) : 
                base(id, stringRepresentation, level)
        {
            UseLocalPrinter = useLocalPrinter;
            PrinterTypeId = printerTypeId;
            PrinterPortId = printerPortId;
            PrinterServer = printerServer;
            KeycardPrintIntensity = keycardPrintIntensity;
            KeycardEraseIntensity = keycardEraseIntensity;
            BarcodePrintIntensity = barcodePrintIntensity;
            TicketSoftEject = ticketSoftEject;
            EraseImprintBeforeIssuing = eraseImprintBeforeIssuing;
            // Both feed positions start as Manual whatever arguments are given, because no
            // constructor takes a parameter for them.
            FeedPositionsForKeycards = FeedPositionEnum.Manual;
            FeedPositionsForBarcodes = FeedPositionEnum.Manual;
        }

        public bool UseLocalPrinter { get; set; }

        public string PrinterTypeId { get; set; }

        public string PrinterPortId { get; set; }

        public string PrinterServer { get; set; }

        public int KeycardPrintIntensity { get; set; }

        public int KeycardEraseIntensity { get; set; }

        public int BarcodePrintIntensity { get; set; }

        public bool TicketSoftEject { get; set; }

        /// <summary>
        /// ReadSerialNumberOnly, the two configuration arrays, BatchPrintCut and the two barcode
        /// flags are set by no constructor. They keep the type defaults: false, null arrays and the
        /// enum's zero value.
        /// </summary>
        public bool ReadSerialNumberOnly { get; set; }

        public bool EraseImprintBeforeIssuing { get; set; }

        public Torvozo.Services.FeedPositionEnum FeedPositionsForKeycards { get; set; }

        public Torvozo.Services.FeedPositionEnum FeedPositionsForBarcodes { get; set; }

        public Torvozo.CashDeskServices.IssuingMediaConfigurationView[] IssuingMediaConfigurations { get; set; }

        public Torvozo.CashDeskServices.IssuingMediaPrintConfigurationView[] IssuingMediaPrintConfigurations { get; set; }

        public Torvozo.Services.BatchPrintCutEnum BatchPrintCut { get; set; }

        public bool BarcodeInfraredRead { get; set; }

        public bool BarcodeVerification { get; set; }
    }
}
