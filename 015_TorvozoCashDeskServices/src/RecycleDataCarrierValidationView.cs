/*
 * Serializable result of validating a data carrier recycle: a
 * RecycleDataCarrierValidationValueEnum and a message. The parameterless constructor gives AllIsOK
 * with an empty message, and the shorter constructors chain into the two-argument one.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class RecycleDataCarrierValidationView : Torvozo.Services.BaseView
    {
        public RecycleDataCarrierValidationView() : 
                this(Torvozo.CashDeskServices.RecycleDataCarrierValidationValueEnum.AllIsOK)
        {
        }
        public RecycleDataCarrierValidationView(Torvozo.CashDeskServices.RecycleDataCarrierValidationValueEnum value) : 
                this(value, string.Empty)
        {
        }
        public RecycleDataCarrierValidationView(Torvozo.CashDeskServices.RecycleDataCarrierValidationValueEnum value, string message)
        {
            Value = value;
            Message = message;
        }
        public Torvozo.CashDeskServices.RecycleDataCarrierValidationValueEnum Value { get; set; }
        public string Message { get; set; }
    }
}
