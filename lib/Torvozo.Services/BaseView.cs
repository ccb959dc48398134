namespace Torvozo.Services
{
    /// <summary>
    /// Base of every view exchanged with the service providers: an identifier and the text shown
    /// for it.
    /// </summary>
    [System.Serializable]
    public class BaseView
    {
        public BaseView()
        {
        }

        public string Id { get; set; }
        public string StringRepresentation { get; set; }
    }
}
