/*
 * Serializable BaseView for one ticket: customer id, confirmation number, data carrier, permission
 * serial number, optional sale and permission statuses and a validity start date. The
 * parameterless constructor supplies a fresh Guid Id and an empty representation.
 */
namespace Torvozo.CashDeskServices
{
    [System.Serializable]
    public class TicketView : Torvozo.Services.BaseView
    {
        public TicketView() : 
                this(System.Guid.NewGuid().ToString(), string.Empty)
        {
        }
        public TicketView(string id, string stringRepresentation)
        {
            Id = id;
            StringRepresentation = stringRepresentation;
        }
        public string B2CCustomerId { get; set; }
        public string ConfirmationNumber { get; set; }
        public string DataCarrier { get; set; }
        public string PermissionSerialNumber { get; set; }
        /// <summary>
        /// Both statuses are nullable, so null means the status is unset rather than the enum's
        /// zero value.
        /// </summary>
        public Torvozo.CashDeskServices.SaleStatusEnum? SaleStatus { get; set; }
        public Torvozo.CashDeskServices.PermissionStatusEnum? PermissionStatus { get; set; }
        /// <summary>
        /// This property is not nullable, and no constructor assigns it, so it starts at
        /// DateTime.MinValue.
        /// </summary>
        public System.DateTime ValidityStartDate { get; set; }
    }
}
