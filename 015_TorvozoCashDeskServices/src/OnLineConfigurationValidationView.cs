/*
 * Serializable result of validating an online configuration: an
 * OnLineConfigurationValidationValueEnum and a message. The parameterless constructor chains down
 * to AllIsOK with an empty message, and only the two-argument constructor assigns anything.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class OnLineConfigurationValidationView : Torvozo.Services.BaseView
    {
        public OnLineConfigurationValidationView() : 
                this(Torvozo.CashDeskServices.OnLineConfigurationValidationValueEnum.AllIsOK)
        {
        }
        public OnLineConfigurationValidationView(Torvozo.CashDeskServices.OnLineConfigurationValidationValueEnum value) : 
                this(value, string.Empty)
        {
        }
        /// <summary>
        /// The value and message are stored as passed, so a null message stays null.
        /// </summary>
        public OnLineConfigurationValidationView(Torvozo.CashDeskServices.OnLineConfigurationValidationValueEnum value, string message)
        {
            Value = value;
            Message = message;
        }
        public Torvozo.CashDeskServices.OnLineConfigurationValidationValueEnum Value { get; set; }
        public string Message { get; set; }
    }
}
