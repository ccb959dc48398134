''' <summary>
''' Holds invoicing filter criteria as a set of GBString fields plus a Short usage value, each
''' exposed through a plain get/set property with no checks. Every GBString backing field starts as
''' a new instance, so reading a property before it is set gives an object rather than Nothing. The
''' private validation pair treats the serial number as the only required field.
''' </summary>
Public Class GInvoicingFilter

    Private mvarPermissionId As New GBasic.GBString
    Public Property PermissionId() As GBasic.GBString
        Get
            PermissionId = mvarPermissionId
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPermissionId = value
        End Set
    End Property

    Private mvarSerialNumber As New GBasic.GBString
    Public Property SerialNumber() As GBasic.GBString
        Get
            SerialNumber = mvarSerialNumber
        End Get
        Set(ByVal value As GBasic.GBString)
            ' The setter stores the given value as-is with no check, and Mandatory reads it
            ' directly.
            mvarSerialNumber = value
        End Set
    End Property

    Private mvarSalePriceGroup_Code As New GBasic.GBString
    Public Property SalePriceGroup_Code() As GBasic.GBString
        Get
            SalePriceGroup_Code = mvarSalePriceGroup_Code
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarSalePriceGroup_Code = value
        End Set
    End Property

    Private mvarSalePriceGroup_CompanyCode As New GBasic.GBString
    Public Property SalePriceGroup_CompanyCode() As GBasic.GBString
        Get
            SalePriceGroup_CompanyCode = mvarSalePriceGroup_CompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarSalePriceGroup_CompanyCode = value
        End Set
    End Property

    Private mvarTicketCode As New GBasic.GBString
    Public Property TicketCode() As GBasic.GBString
        Get
            TicketCode = mvarTicketCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarTicketCode = value
        End Set
    End Property

    Private mvarTicketCompanyCode As New GBasic.GBString
    Public Property TicketCompanyCode() As GBasic.GBString
        Get
            TicketCompanyCode = mvarTicketCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarTicketCompanyCode = value
        End Set
    End Property

    ''' <summary>
    ''' Usage defaults to 0 and plays no part in validation.
    ''' </summary>
    Private mvarUsage As Short
    Public Property Usage() As Short
        Get
            Usage = mvarUsage
        End Get
        Set(ByVal value As Short)
            mvarUsage = value
        End Set
    End Property

    Private mvarVoucher As New GBasic.GBString
    Public Property Voucher() As GBasic.GBString
        Get
            Voucher = mvarVoucher
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarVoucher = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Mandatory's result unchanged, so add-time validity depends only on the serial number
    ''' check.
    ''' </summary>
    Private Function ValidateAddNew() As Boolean
        ValidateAddNew = Mandatory()
    End Function

    Private Function Mandatory() As Boolean
        ' Any non-empty serial number passes; no format or length check is made, so a value of
        ' only spaces counts as present.
        If SerialNumber.Value = "" Then
            Mandatory = False
        Else
            Mandatory = True
        End If
    End Function
End Class
