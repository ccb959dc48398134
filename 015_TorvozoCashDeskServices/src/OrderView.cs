/*
 * Serializable order view that adds nothing to BaseView.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class OrderView : Torvozo.Services.BaseView
    {
    }
}
