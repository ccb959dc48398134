/*
 * Batch print cut choices; None, value 0, is the only member.
 */
namespace Torvozo.Services
{
    public enum BatchPrintCutEnum
    {
        None
    }
}
