/*
 * Serializable result of a login validation: a LoginValidationValueEnum and a message. The
 * constructors chain so that the parameterless one gives AllIsOK with an empty message.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class LoginValidationView : Torvozo.Services.BaseView
    {
        public LoginValidationView() : 
                this(Torvozo.CashDeskServices.LoginValidationValueEnum.AllIsOK)
        {
        }
        public LoginValidationView(Torvozo.CashDeskServices.LoginValidationValueEnum value) : 
                this(value, string.Empty)
        {
        }
        public LoginValidationView(Torvozo.CashDeskServices.LoginValidationValueEnum value, string message)
        {
            Value = value;
            Message = message;
        }
        public Torvozo.CashDeskServices.LoginValidationValueEnum Value { get; set; }
        public string Message { get; set; }
    }
}
