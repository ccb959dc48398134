namespace Torvozo.Services
{
    /// <summary>
    /// Settings that apply at one settings level.
    /// </summary>
    [System.Serializable]
    public class ConfigurationView : BaseView
    {
        public ConfigurationView(string id, string stringRepresentation, SettingsLevelEnum level)
        {
            Id = id;
            StringRepresentation = stringRepresentation;
            Level = level;
        }

        public SettingsLevelEnum Level { get; set; }
    }
}
