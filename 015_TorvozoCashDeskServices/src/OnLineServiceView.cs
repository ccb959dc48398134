/*
 * Serializable BaseView describing one online service endpoint: a service type, server, port,
 * secure-protocol flag, service address and timeout in seconds. The constructors chain into the
 * eight-argument one, which also sets Id and StringRepresentation.
 */
using Torvozo.Services;

namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class OnLineServiceView : Torvozo.Services.BaseView
    {
        /// <summary>
        /// Unlike the views that generate a Guid, this leaves both Id and StringRepresentation
        /// null.
        /// </summary>
        public OnLineServiceView() : 
                this(null, null)
        {
        }
        
        /// <summary>
        /// The defaults are the Standard type, an empty server and service address, port 0, no
        /// secured protocol and a timeout of 0.
        /// </summary>
        public OnLineServiceView(string id, string stringRepresentation) : 
                this(id, stringRepresentation, Torvozo.CashDeskServices.OnLineServiceTypeEnum.Standard, string.Empty, 0, false, string.Empty, 0)
        {
        }
        
        public OnLineServiceView(string id, string stringRepresentation, 
            Torvozo.CashDeskServices.OnLineServiceTypeEnum type, string server, int portNumber, bool useSecuredProtocol, 
            string serviceAddress, int timeoutInSeconds)
        {
            Id = id;
            StringRepresentation = stringRepresentation;
            Type = type;
            Server = server;
            PortNumber = portNumber;
            UseSecuredProtocol = useSecuredProtocol;
            ServiceAddress = serviceAddress;
            TimeoutInSeconds = timeoutInSeconds;
        }
        public Torvozo.CashDeskServices.OnLineServiceTypeEnum Type { get; set; }
        public string Server { get; set; }
        public int PortNumber { get; set; }
        public bool UseSecuredProtocol { get; set; }
        public string ServiceAddress { get; set; }
        public int TimeoutInSeconds { get; set; }
    }
}
