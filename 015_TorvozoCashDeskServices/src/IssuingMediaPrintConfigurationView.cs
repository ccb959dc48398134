/*
 * Serializable issuing media print configuration view that adds nothing to BaseView.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class IssuingMediaPrintConfigurationView : Torvozo.Services.BaseView
    {
    }
}
