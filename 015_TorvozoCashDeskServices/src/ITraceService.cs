/*
 * Declares the trace jobs: read the trace settings overall or for one settings level, validate and
 * store them, check whether a login may change them, and read, mail or clear a login's trace data.
 */
namespace Torvozo.CashDeskServices
{
    /// <summary>
    /// Trace settings provider: implemented by TraceService (the base for real providers) and TraceServiceManager.
    /// </summary>
    public interface ITraceService
    {
        Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration();
        Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration(Torvozo.Services.SettingsLevelEnum levelToUpdate);
        Torvozo.CashDeskServices.TraceConfigurationValidationView ValidateTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView);
        Torvozo.Services.ValidationView SetTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView);
        /// <summary>
        /// A refusal comes back as IsValid false, with the reason in Message.
        /// </summary>
        Torvozo.Services.ValidationView IsTraceConfigurationModificationAllowed(Torvozo.Services.LoginView login);
        byte[] GetTraceFileInBytes(Torvozo.Services.LoginView login);
        string GetTraceFilePathInHtml(Torvozo.Services.LoginView login);
        string GetEMailBody(Torvozo.Services.LoginView login);
        Torvozo.Services.ValidationView ClearTraceData(Torvozo.Services.LoginView login);
    }
}
