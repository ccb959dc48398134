''' <summary>
''' The invoicing library: invoices and the rides billed against them, in the invoicing data base.
''' </summary>
Public Class GGInvoicing
    Public Function BeginTransaction() As Boolean
        If Not GIDataBase.Open() OrElse GIDataBase.Transaction IsNot Nothing Then Return False
        GIDataBase.Transaction = GIDataBase.Connection.BeginTransaction()
        Return True
    End Function

    Public Function EndTransaction(ByVal Result As Boolean) As Boolean
        If GIDataBase.Transaction Is Nothing Then Return False
        If Result Then GIDataBase.Transaction.Commit() Else GIDataBase.Transaction.Rollback()
        GIDataBase.Transaction = Nothing
        Return True
    End Function

    Public Function FindInvoice(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Invoice As GInvoice) As Boolean
        Dim Rows = GIDataBase.Query(Of GInvoice)("SELECT * FROM Invoice WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If Rows.Count = 0 Then Return False
        Invoice = Rows(0)
        Return True
    End Function

    ''' <summary>Inserts the invoice as it is, computing nothing.</summary>
    Public Function InsertInvoiceRaw(ByVal Invoice As GInvoice, ByVal GCommit As Boolean, ByVal WithDetails As Boolean) As Boolean
        Return GIDataBase.Insert("Invoice", Invoice)
    End Function

    ''' <summary>
    ''' The rides billed against the customer's invoices, keyed "ride date-serial number-permission
    ''' id" (the date as a short date string; a null date as the null date's).
    ''' </summary>
    Public Shared Function GetAllInvoiceRides(ByVal Customer As GData.GContractCustomer) As GBasic.GGenericCollection(Of GInvoiceRide)
        Dim Result As New GBasic.GGenericCollection(Of GInvoiceRide)
        For Each Ride As GInvoiceRide In GIDataBase.Query(Of GInvoiceRide)("SELECT R.* FROM InvoiceRide R JOIN Invoice I ON I.CompanyCode=R.CompanyCode AND I.Code=R.Invoice_Code WHERE I.ContractCustomer_CompanyCode=@p0 AND I.ContractCustomer_Code=@p1", Customer.CompanyCode.Value, Customer.Code.Value)
            Dim Key As String = Ride.RideDate.Value.ToShortDateString & "-" & Ride.SerialNumber.Value & "-" & Ride.PermissionId.Value
            If Not Result.ExistItem(Key) Then Result.Add(Ride, Key, Nothing, Nothing)
        Next
        Return Result
    End Function
End Class
