/*
 * Outcome of validating a login, with AllIsOK as the only value.
 */
namespace Torvozo.CashDeskServices
{
    public enum LoginValidationValueEnum
    {
        AllIsOK
    }
}
