/*
 * Serializable family view with only the members it gets from BaseView.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class FamilyView : Torvozo.Services.BaseView
    {
    }
}
