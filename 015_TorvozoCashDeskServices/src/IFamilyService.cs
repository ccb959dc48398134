namespace Torvozo.CashDeskServices
{
    /// <summary>
    /// Family provider: implemented by FamilyService (the base for real providers) and FamilyServiceManager.
    /// </summary>
    public interface IFamilyService
    {
        Torvozo.CashDeskServices.FamilyView GetFamily(Torvozo.Services.LoginView login, string familyId);
    }
}
