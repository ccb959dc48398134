/*
 * A single shared FamilyServiceManager that itself implements IFamilyService and forwards
 * GetFamily to ServicesHelper.CallMethod along with its list of registered IFamilyService
 * implementations. Callers add implementations to RegisteredServices and then call through
 * MyInstance, and the helper's object result is cast back to FamilyView.
 */
using System.Collections.Generic;
using Torvozo.Helpers;
using Torvozo.Services;
using System.Reflection;

namespace Torvozo.CashDeskServices
{
    public sealed class FamilyServiceManager : Torvozo.CashDeskServices.IFamilyService
    {
        #region Singleton
        private static Torvozo.CashDeskServices.FamilyServiceManager _myInstance;

        private System.Collections.Generic.List<Torvozo.CashDeskServices.IFamilyService> _registeredServices;

        private FamilyServiceManager()
        {
        }

        public static Torvozo.CashDeskServices.FamilyServiceManager MyInstance
        {
            get
            {
                // The instance is created on first access and the same one is returned afterwards;
                // the private constructor leaves this getter as the only way to obtain it.
                if (_myInstance == null)
                {
                    _myInstance = new Torvozo.CashDeskServices.FamilyServiceManager();
                }
                return _myInstance;
            }
        }


        public System.Collections.Generic.List<Torvozo.CashDeskServices.IFamilyService> RegisteredServices
        {
            get
            {
                // The list is created empty on first read, so RegisteredServices never returns
                // null and services added through it all land on one shared list.
                if (_registeredServices == null)
                {
                    _registeredServices = new System.Collections.Generic.List<Torvozo.CashDeskServices.IFamilyService>();
                }
                return _registeredServices;
            }
        }
        #endregion


        #region IFamilyService Members

        public Torvozo.CashDeskServices.FamilyView GetFamily(Torvozo.Services.LoginView login, string familyId)
        {
            // Arguments are packed in parameter order and passed with
            // MethodBase.GetCurrentMethod(), which identifies this GetFamily method; a null result
            // casts through as a null FamilyView.
            object[] arguments = { login, familyId };
            return (Torvozo.CashDeskServices.FamilyView)Torvozo.Services.ServicesHelper.CallMethod(RegisteredServices, System.Reflection.MethodBase.GetCurrentMethod(), arguments);
        }

        #endregion
    }
}
