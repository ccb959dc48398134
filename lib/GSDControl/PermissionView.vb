''' <summary>
''' One permission read from a data carrier or from the access-control system. Each provider
''' derives its own view and answers the questions below.
''' </summary>
<Serializable()>
Public MustInherit Class PermissionView
    ''' <summary>A label and its value, shown with the permission.</summary>
    <Serializable()>
    Public Class DisplayProperty
        ''' <summary>
        ''' Label and value are both set by the constructor; a derived view returns an array of
        ''' these from GetDisplayProperties.
        ''' </summary>
        Public Label As String
        Public Value As String

        Public Sub New(ByVal label As String, ByVal value As String)
            Me.Label = label
            Me.Value = value
        End Sub
    End Class

    ''' <summary>A more-info value of the permission.</summary>
    <Serializable()>
    Public Class MoreInfoProperty
        ''' <summary>
        ''' This class has no constructor, so the provider fills Code and Value field by field
        ''' before returning them from GetMoreInfoProperties.
        ''' </summary>
        Public Code As String
        Public Value As String
    End Class

    ''' <summary>The carrier: a DataCarrierIdView, or a GenericIdentification in read-only coder mode.</summary>
    Public DataCarrierId As Identification
    Public Id As String
    Public AccessControlPermId As String
    Public InfoDetail As String
    Public Voucher As String
    Public IsCanceled As Boolean
    Public IsAlreadyUsed As Boolean
    Public IsDeposit As Boolean
    Public IsBlocked As Boolean
    Public TicketPrice As Double
    Public StartValididityDate As Date
    Public EndValidityDate As Date
    Public IssuerG7CompanyCode As String
    Public IssuerCompanyLabel As String
    Public TicketCompanyCode As String
    Public TicketCode As String
    Public TicketUsage As Integer
    ''' <summary>
    ''' This is a collection of ticket codes with their usages, kept beside the single TicketCode
    ''' and TicketUsage above.
    ''' </summary>
    Public TicketCodes As GBasic.GTicketCodeUsageCollection
    Public PriceGroupCode As String
    Public PriceGroupCompanyCode As String
    Public B2BCustomerCode As String
    Public B2BCustomerCompanyCode As String
    Public SerialNumber As String
    Public ContractorId As String
    Public Label As String
    Public IsKnownB2BCustomer As Boolean
    Public IsKnownB2CCustomer As Boolean
    Public IsKnownStartValididityDate As Boolean
    Public IsKnownTicketPrice As Boolean
    Public IsValidityDateAndHour As Boolean
    Public LastUseDate As Date
    Public IsCapableLastUse As Boolean
    Public IssuerControlId As Integer
    Public CashDeskCode As String
    Public TicketUnit As Integer

    ''' <summary>
    ''' This constructor is for a carrier known by its chip and serial number.
    ''' </summary>
    Public Sub New(ByVal datacarrierId As DataCarrierIdView)
        Me.DataCarrierId = datacarrierId
    End Sub

    ''' <summary>
    ''' This constructor is for a carrier known only by a typed or read identificator.
    ''' </summary>
    Public Sub New(ByVal identification As GenericIdentification)
        Me.DataCarrierId = identification
    End Sub

    ''' <summary>
    ''' Each provider's view reports which access-control system it belongs to.
    ''' </summary>
    Public MustOverride ReadOnly Property AccessControlType As GAccessControl.AccessControlTypeEnum

    ''' <summary>
    ''' The provider receives the desk's company and model together with the sale's ticket, price
    ''' group and contract customer, and returns the tickets this permission can be reloaded with.
    ''' </summary>
    Public MustOverride Function FindReloadTickets(ByVal CompanyCode As String, ByVal CashDeskModelCode As String, Ticket As GData.GTicket, PriceGroup As GData.GPriceGroup, B2BCustomer As GData.GContractCustomer) As GBasic.GItemList

    ''' <summary>
    ''' Answer this before calling FindPaylaterData, which takes the same ticket and price group
    ''' context.
    ''' </summary>
    Public MustOverride Function IsPaylaterAble() As Boolean

    Public MustOverride Function FindPaylaterData(Ticket As GData.GTicket, PriceGroup As GData.GPriceGroup) As PaylaterView

    Public MustOverride Function GetDisplayProperties() As DisplayProperty()

    Public MustOverride Function GetMoreInfoProperties() As MoreInfoProperty()

    ''' <summary>
    ''' Cancel, refund and reload are each decided by the provider from its own rules.
    ''' </summary>
    Public MustOverride Function IsCancelable() As Boolean

    Public MustOverride Function IsRefundable() As Boolean

    Public MustOverride Function IsReloadable() As Boolean

    Public MustOverride ReadOnly Property TicketPermissionType As GData.GDeclaration.ETicketPermissionType

    Public MustOverride ReadOnly Property RemainingCredit As Integer
End Class
