/*
 * Default ITraceService offering no trace management. Reading, validating and storing trace
 * configuration, the modification-permission check, trace file bytes or HTML path, an e-mail body
 * and clearing trace data all report the call through ServicesHelper.TraceMethodNotImplemented
 * when TraceHelper.UseMethodCallTracking is set, then return null. The methods are virtual, so a
 * subclass overrides only what it supports.
 */
using Torvozo.Helpers;
using Torvozo.Services;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public class TraceService : Torvozo.CashDeskServices.ITraceService
    {
        /// <summary>
        /// The configuration is not read from anywhere; callers get null instead of a
        /// TraceConfigurationView.
        /// </summary>
        public virtual Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration()
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This overload takes a SettingsLevelEnum. GetCurrentMethod gives the trace this overload
        /// and not the parameterless one.
        /// </summary>
        public virtual Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration(Torvozo.Services.SettingsLevelEnum levelToUpdate)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This returns null rather than a TraceConfigurationValidationView holding AllIsOK, so
        /// callers need a null check before reading Value.
        /// </summary>
        public virtual Torvozo.CashDeskServices.TraceConfigurationValidationView ValidateTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The passed configuration is not stored, and the ValidationView that comes back is null.
        /// </summary>
        public virtual Torvozo.Services.ValidationView SetTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// A null ValidationView comes back, so any check of the result must handle null first.
        /// </summary>
        public virtual Torvozo.Services.ValidationView IsTraceConfigurationModificationAllowed(Torvozo.Services.LoginView login)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This returns null rather than an empty byte array, so reading Length on the result
        /// without a check would throw NullReferenceException.
        /// </summary>
        public virtual byte[] GetTraceFileInBytes(Torvozo.Services.LoginView login)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This returns null, not string.Empty, for the path.
        /// </summary>
        public virtual string GetTraceFilePathInHtml(Torvozo.Services.LoginView login)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The e-mail body is likewise null rather than an empty string.
        /// </summary>
        public virtual string GetEMailBody(Torvozo.Services.LoginView login)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// No trace data is touched, and the returned ValidationView is null.
        /// </summary>
        public virtual Torvozo.Services.ValidationView ClearTraceData(Torvozo.Services.LoginView login)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }
    }

}
