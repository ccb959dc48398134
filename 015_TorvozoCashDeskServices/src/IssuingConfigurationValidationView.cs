/*
 * Serializable result of validating an issuing configuration: an
 * IssuingConfigurationValidationValueEnum plus a message. The parameterless constructor yields
 * AllIsOK with an empty message, and each shorter constructor chains into the two-argument one.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class IssuingConfigurationValidationView : Torvozo.Services.BaseView
    {
        public IssuingConfigurationValidationView() : 
                this(Torvozo.CashDeskServices.IssuingConfigurationValidationValueEnum.AllIsOK)
        {
        }
        public IssuingConfigurationValidationView(Torvozo.CashDeskServices.IssuingConfigurationValidationValueEnum value) : 
                this(value, string.Empty)
        {
        }
        /// <summary>
        /// Both values are stored exactly as given, so a null message stays null.
        /// </summary>
        public IssuingConfigurationValidationView(Torvozo.CashDeskServices.IssuingConfigurationValidationValueEnum value, string message)
        {
            Value = value;
            Message = message;
        }
        public Torvozo.CashDeskServices.IssuingConfigurationValidationValueEnum Value { get; set; }
        public string Message { get; set; }
    }
}
