''' <summary>
''' A customer type (consumer category of the access-control catalogue by its external reference).
''' </summary>
Public Class GCustomerType
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString

    ''' <summary>
    ''' Parameters shadow the fields, hence the Me. on the next lines. found is 1-based, so found(1)
    ''' is the first matching row. On no match the fields are left as they were.
    ''' </summary>
    Public Function Find(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString) As Boolean
        Dim found = GGData.Rows(Of GCustomerType)("SELECT * FROM CustomerType WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If found.Count = 0 Then Return False
        Me.CompanyCode.Value = found(1).CompanyCode.Value
        Me.Code.Value = found(1).Code.Value
        Label.Value = found(1).Label.Value
        ExternalRef.Value = found(1).ExternalRef.Value
        Return True
    End Function

    ''' <summary>
    ''' Searches every company, so the result may hold types of several companies. It is empty when
    ''' no row matches.
    ''' </summary>
    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GCustomerType)
        Return GGData.Rows(Of GCustomerType)("SELECT * FROM CustomerType WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function
End Class
