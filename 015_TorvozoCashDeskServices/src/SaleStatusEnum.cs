/*
 * A ticket's sale state: Sold, which is zero and so the default, or Cancelled.
 */
namespace Torvozo.CashDeskServices
{
    public enum SaleStatusEnum
    {
        Sold,
        Cancelled
    }
}
