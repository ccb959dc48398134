/*
 * Transaction view: a serializable BaseView carrying only the inherited Id and text.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class TransactionView : BaseView
    {
    }
}
