/*
 * Outcome of validating a recycled data carrier, with AllIsOK as the only value.
 */
namespace Torvozo.CashDeskServices
{
    public enum RecycleDataCarrierValidationValueEnum
    {
        AllIsOK
    }
}
