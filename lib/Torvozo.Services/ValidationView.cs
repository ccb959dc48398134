namespace Torvozo.Services
{
    /// <summary>
    /// Answer of a check or an update: whether it passed, and why not.
    /// </summary>
    [System.Serializable]
    public class ValidationView : BaseView
    {
        public bool IsValid { get; set; }
        public string Message { get; set; }
    }
}
