/*
 * Login view: a serializable BaseView with only the inherited Id and text.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class LoginView : BaseView
    {
    }
}
