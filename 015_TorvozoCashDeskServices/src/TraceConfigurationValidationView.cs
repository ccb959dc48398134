/*
 * Serializable result of validating a trace configuration: a TraceConfigurationValidationValueEnum
 * and a message. The parameterless constructor yields AllIsOK with an empty message, and the
 * shorter constructors chain into the two-argument one.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class TraceConfigurationValidationView : Torvozo.Services.BaseView
    {
        public TraceConfigurationValidationView() : 
                this(Torvozo.CashDeskServices.TraceConfigurationValidationValueEnum.AllIsOK)
        {
        }
        public TraceConfigurationValidationView(Torvozo.CashDeskServices.TraceConfigurationValidationValueEnum value) : 
                this(value, string.Empty)
        {
        }
        /// <summary>
        /// The value and message are stored as passed, so a null message remains null.
        /// </summary>
        public TraceConfigurationValidationView(Torvozo.CashDeskServices.TraceConfigurationValidationValueEnum value, string message)
        {
            Value = value;
            Message = message;
        }
        public Torvozo.CashDeskServices.TraceConfigurationValidationValueEnum Value { get; set; }
        public string Message { get; set; }
    }
}
