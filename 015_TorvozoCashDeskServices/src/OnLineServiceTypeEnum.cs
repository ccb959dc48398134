/*
 * Kinds of online service, with Standard as the only kind.
 */
namespace Torvozo.CashDeskServices
{
    public enum OnLineServiceTypeEnum
    {
        Standard
    }
}
