/*
 * Outcome of validating an online configuration, with AllIsOK as the only value.
 */
namespace Torvozo.CashDeskServices
{
    public enum OnLineConfigurationValidationValueEnum
    {
        AllIsOK
    }
}
