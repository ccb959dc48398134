/*
 * Serializable server notification with a Guid, name, severity, description and a time window
 * running from FromTimestamp to ToTimestamp. CompareTo orders notifications by FromTimestamp
 * alone.
 */
using System;

namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class ServerNotificationView : System.IComparable<ServerNotificationView>
    {
        public ServerNotificationView()
        {
        }

        public System.Guid Id { get; set; }
        public string Name { get; set; }
        public Torvozo.CashDeskServices.SeverityTypeEnum Severity { get; set; }
        public string Description { get; set; }
        public System.DateTime FromTimestamp { get; set; }
        public System.DateTime ToTimestamp { get; set; }

        /// <summary>
        /// Sorting a list with this comparison puts the earliest start first. Notifications with
        /// equal start times compare as 0 whatever their other fields are.
        /// </summary>
        public int CompareTo(ServerNotificationView other)
        {
            return FromTimestamp.CompareTo(other.FromTimestamp);
        }
    }
}
