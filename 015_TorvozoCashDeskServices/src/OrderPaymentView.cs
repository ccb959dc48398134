/*
 * Serializable order payment view that adds nothing to BaseView.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class OrderPaymentView : Torvozo.Services.BaseView
    {
    }
}
