/*
 * Permission states Valid, Blocked and Cancelled, where Valid is zero and so the default.
 */
namespace Torvozo.CashDeskServices
{
    public enum PermissionStatusEnum
    {
        Valid,
        Blocked,
        Cancelled
    }
}
