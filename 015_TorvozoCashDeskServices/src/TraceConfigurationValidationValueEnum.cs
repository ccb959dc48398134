/*
 * Outcome of validating a trace configuration, and the tests expect AllIsOK from a fresh
 * validation view.
 */
namespace Torvozo.CashDeskServices
{
    public enum TraceConfigurationValidationValueEnum
    {
        AllIsOK
    }
}
