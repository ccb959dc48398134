/*
 * Report kinds: Shift is 0 and Transaction is 1, in declaration order.
 */
namespace Torvozo.Services
{
    public enum ReportTypeEnum
    {
        Shift,
        Transaction
    }
}
