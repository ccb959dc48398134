/*
 * The severities Information, Warning and Error, numbered 0 to 2 in that order.
 */
namespace Torvozo.CashDeskServices
{
    public enum SeverityTypeEnum
    {
        Information,
        Warning,
        Error
    }
}
