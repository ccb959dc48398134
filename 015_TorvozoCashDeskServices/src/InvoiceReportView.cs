/*
 * Serializable BaseView carrying invoice report output settings: a production mode, a copy count
 * and two flags. The constructors chain from the parameterless one down to the six-argument one,
 * which assigns every property along with Id and StringRepresentation.
 */
using Torvozo.Services;

namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class InvoiceReportView : Torvozo.Services.BaseView
    {
        /// <summary>
        /// Gives each new instance a fresh Guid string as Id and an empty StringRepresentation.
        /// </summary>
        public InvoiceReportView() : 
                this(System.Guid.NewGuid().ToString(), string.Empty)
        {
        }
        /// <summary>
        /// Supplies a copy count of 0 and sets both the addressee-capture and keycard-serial-number
        /// flags to false.
        /// </summary>
        public InvoiceReportView(string id, string stringRepresentation) : 
                this(id, stringRepresentation, Torvozo.CashDeskServices.InvoiceProductionModeEnum.NoPrint, 0, false, false)
        {
        }
        public InvoiceReportView(string id, string stringRepresentation, Torvozo.CashDeskServices.InvoiceProductionModeEnum productionMode, int copiesQuantity, bool addresseeCapture, bool keycardSerialNumberDsiplay)
        {
            Id = id;
            StringRepresentation = stringRepresentation;
            ProductionMode = productionMode;
            CopiesQuantity = copiesQuantity;
            AddresseeCapture = addresseeCapture;
            KeycardSerialNumberDisplay = keycardSerialNumberDsiplay;
            ProductionMode = Torvozo.CashDeskServices.InvoiceProductionModeEnum.Preview;
        }
        public Torvozo.CashDeskServices.InvoiceProductionModeEnum ProductionMode { get; set; }
        public int CopiesQuantity { get; set; }
        public bool AddresseeCapture { get; set; }
        public bool KeycardSerialNumberDisplay { get; set; }
    }
}
