/*
 * Serializable issuing media configuration view that adds nothing to BaseView.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class IssuingMediaConfigurationView : Torvozo.Services.BaseView
    {
    }
}
