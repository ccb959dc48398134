/*
 * Outcome of validating an issuing configuration, with AllIsOK as the only value.
 */
namespace Torvozo.CashDeskServices
{
    public enum IssuingConfigurationValidationValueEnum
    {
        AllIsOK
    }
}
