/*
 * Serializable BaseView holding the System.Diagnostics.TraceLevel to apply. The parameterless
 * constructor creates a Guid Id and an empty representation, the two-argument one adds
 * TraceLevel.Off, and the three-argument one assigns all three values.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class TraceConfigurationView : Torvozo.Services.BaseView
    {
        public TraceConfigurationView() : 
                this(System.Guid.NewGuid().ToString(), string.Empty)
        {
        }
        public TraceConfigurationView(string id, string stringRepresentation) : 
                this(id, stringRepresentation, System.Diagnostics.TraceLevel.Off)
        {
        }
        public TraceConfigurationView(string id, string stringRepresentation, System.Diagnostics.TraceLevel traceLevel)
        {
            Id = id;
            StringRepresentation = stringRepresentation;
            TraceLevel = traceLevel;
        }
        /// <summary>
        /// This starts as Off unless a TraceLevel is passed to the three-argument constructor.
        /// </summary>
        public System.Diagnostics.TraceLevel TraceLevel { get; set; }
    }
}
