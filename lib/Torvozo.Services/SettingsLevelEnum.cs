/*
 * Levels a ConfigurationView applies at: Global is 0, CashDesk is 1.
 */
namespace Torvozo.Services
{
    public enum SettingsLevelEnum
    {
        Global,
        CashDesk
    }
}
