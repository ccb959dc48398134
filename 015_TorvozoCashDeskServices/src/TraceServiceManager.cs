/*
 * A single shared TraceServiceManager implementing ITraceService by dispatching each call, through
 * ServicesHelper, over a list of registered ITraceService implementations. Members pack their
 * parameters into an object array, pass it with the list and their own MethodBase, and cast the
 * object result to the declared return type. IsTraceConfigurationModificationAllowed is the only
 * member that goes through ServicesHelper.CallMethodWithIntersection. Register implementations via
 * RegisteredServices on MyInstance before calling.
 */
using System.Collections.Generic;
using Torvozo.Helpers;
using Torvozo.Services;
using System.Reflection;

namespace Torvozo.CashDeskServices
{
    public sealed class TraceServiceManager : Torvozo.CashDeskServices.ITraceService
    {
        #region Singleton
        private static Torvozo.CashDeskServices.TraceServiceManager _myInstance;

        private System.Collections.Generic.List<Torvozo.CashDeskServices.ITraceService> _registeredServices;

        private TraceServiceManager()
        {
        }

        public static Torvozo.CashDeskServices.TraceServiceManager MyInstance
        {
            get
            {
                // The instance is made on first access and the same one is returned each later
                // time; the private constructor prevents any other instance.
                if (_myInstance == null)
                {
                    _myInstance = new Torvozo.CashDeskServices.TraceServiceManager();
                }
                return _myInstance;
            }
        }


        public System.Collections.Generic.List<Torvozo.CashDeskServices.ITraceService> RegisteredServices
        {
            get
            {
                // The list is created empty on first read, so RegisteredServices is never null and
                // all callers add to one shared list.
                if (_registeredServices == null)
                {
                    _registeredServices = new System.Collections.Generic.List<Torvozo.CashDeskServices.ITraceService>();
                }
                return _registeredServices;
            }
        }
        #endregion


        #region ITraceService Members

        public Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration()
        {
            // This method has no parameters, so null is passed in place of an argument array; the
            // parameterless overload is identified through GetCurrentMethod.
            return (Torvozo.CashDeskServices.TraceConfigurationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), null);
        }

        public Torvozo.CashDeskServices.TraceConfigurationView GetTraceConfiguration(Torvozo.Services.SettingsLevelEnum levelToUpdate)
        {
            // A one-element array carries the level; its MethodBase names this overload, kept
            // apart from the parameterless GetTraceConfiguration.
            object[] arguments = { levelToUpdate };
            return (Torvozo.CashDeskServices.TraceConfigurationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.CashDeskServices.TraceConfigurationValidationView ValidateTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView)
        {
            object[] arguments = { traceConfigurationView };
            // The result is cast to TraceConfigurationValidationView; a null result stays null,
            // and any other type throws InvalidCastException.
            return (Torvozo.CashDeskServices.TraceConfigurationValidationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.ValidationView SetTraceConfiguration(Torvozo.CashDeskServices.TraceConfigurationView traceConfigurationView)
        {
            object[] arguments = { traceConfigurationView };
            return (Torvozo.Services.ValidationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.ValidationView IsTraceConfigurationModificationAllowed(Torvozo.Services.LoginView login)
        {
            object[] arguments = { login };
            // Only the login is sent, and the helper's result is cast to ValidationView.
            return (Torvozo.Services.ValidationView)Torvozo.Services.ServicesHelper.CallMethodWithIntersection(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public byte[] GetTraceFileInBytes(Torvozo.Services.LoginView login)
        {
            object[] arguments = { login };
            // A byte array is a reference type, so a null result casts cleanly to null.
            return (byte[])Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public string GetTraceFilePathInHtml(Torvozo.Services.LoginView login)
        {
            object[] arguments = { login };
            // Both string members cast the object result with a plain cast, so a non-string result
            // throws InvalidCastException.
            return (string)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public string GetEMailBody(Torvozo.Services.LoginView login)
        {
            object[] arguments = { login };
            return (string)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        public Torvozo.Services.ValidationView ClearTraceData(Torvozo.Services.LoginView login)
        {
            object[] arguments = { login };
            // The login alone is forwarded, and the outcome comes back as a ValidationView or
            // null.
            return (Torvozo.Services.ValidationView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        #endregion
    }
}
