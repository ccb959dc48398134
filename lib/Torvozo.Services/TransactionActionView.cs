/*
 * Transaction action view: a serializable BaseView adding no members of its own.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class TransactionActionView : BaseView
    {
    }
}
