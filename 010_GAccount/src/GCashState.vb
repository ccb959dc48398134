''' <summary>
''' One till session as stored in the accounting data base. AddNew and Update hand the row to
''' MAccount.
''' </summary>
Public Class GCashState
    Public CompanyCode As New GBasic.GBString
    Public InternalRef As New GBasic.GBString
    Public UserCode As New GBasic.GBString
    Public CashDeskCode As New GBasic.GBString
    Public CashDeskModelCode As New GBasic.GBString
    Public PositionNumber As Short
    Public CreationDate As New GBasic.GBDate
    Public AccountingDate As New GBasic.GBDate
    Public NumFirstTicket As Double
    Public NumLastTicket As Double
    Public StartCash As New GBasic.GBDouble
    Public StartCashCurrency As New GBasic.GBString
    Public StartCashRemark As New GBasic.GBString
    Public Status As Integer
    Public FirstAdjustTransaction As Double
    Public IsAlreadySent As New GBasic.GBBoolean
    Public Signature As New GBasic.GBString

    ''' <summary>
    ''' Passes the whole session object and the GCommit flag on to MAccount.AddNewCashState and
    ''' returns its result unchanged.
    ''' </summary>
    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        AddNew = MAccount.AddNewCashState(Me, GCommit)
    End Function

    ''' <summary>
    ''' Passes the object and GCommit on to MAccount.UpdateCashState and returns its result
    ''' unchanged.
    ''' </summary>
    Public Function Update(ByVal GCommit As Boolean) As Boolean
        Update = MAccount.UpdateCashState(Me, GCommit)
    End Function
End Class
