/*
 * Default IFamilyService that does no lookup: GetFamily reports itself through
 * ServicesHelper.TraceMethodNotImplemented when TraceHelper.UseMethodCallTracking is set, then
 * returns null; it is virtual so a subclass can override it.
 */
using Torvozo.Helpers;

namespace Torvozo.CashDeskServices
{
    public class FamilyService : Torvozo.CashDeskServices.IFamilyService
    {
        public virtual Torvozo.CashDeskServices.FamilyView GetFamily(Torvozo.Services.LoginView login, string familyId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }
    }

}
