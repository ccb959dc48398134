/*
 * Short view: a serializable BaseView with no members beyond BaseView's.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class ShortView : BaseView
    {
    }
}
