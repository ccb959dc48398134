''' <summary>
''' A ride billed against an invoice detail (table InvoiceRide); in First mode the ride date is null.
''' </summary>
Public Class GInvoiceRide
    Public CompanyCode As New GBasic.GBString
    Public Invoice_Code As New GBasic.GBString
    Public InvoiceDetail_Num As Integer
    Public PermissionId As New GBasic.GBString
    Public RideDate As New GBasic.GBDate
    Public SerialNumber As New GBasic.GBString

    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        Return GIDataBase.Insert("InvoiceRide", Me)
    End Function

    ''' <summary>Reads the ride billed with this date (null: a null date), card serial number and permission.</summary>
    Public Function FindFromRide(ByVal RideDate As GBasic.GBDate, ByVal SerialNumber As GBasic.GBString, ByVal PermissionId As GBasic.GBString) As Boolean
        Dim Rows = GIDataBase.Query(Of GInvoiceRide)("SELECT * FROM InvoiceRide WHERE (RideDate=@p0 OR (RideDate IS NULL AND @p0 IS NULL)) AND SerialNumber=@p1 AND PermissionId=@p2",
            If(RideDate.DateIsNull, CObj(DBNull.Value), RideDate.Value), SerialNumber.Value, PermissionId.Value)
        If Rows.Count = 0 Then Return False
        CompanyCode.Value = Rows(0).CompanyCode.Value
        Invoice_Code.Value = Rows(0).Invoice_Code.Value
        InvoiceDetail_Num = Rows(0).InvoiceDetail_Num
        Me.PermissionId.Value = Rows(0).PermissionId.Value
        Me.RideDate.Value = Rows(0).RideDate.Value
        Me.SerialNumber.Value = Rows(0).SerialNumber.Value
        Return True
    End Function
End Class
