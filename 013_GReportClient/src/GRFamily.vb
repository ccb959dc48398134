' Holds one family record as public GBString and GBBoolean fields, each created with New. It
' inserts the record by passing itself to MRClient.AddNewGRFamily.
Imports VB = Microsoft.VisualBasic
Imports GBasic
Class GRFamily
    Public CompanyCode As New GBString
    Public Code As New GBString
    Public Label As New GBString
    Public FamilyType_ListCode As New GBString
    Public FExternalRef As New GBString
    Public Mailing As New GBBoolean
    Public Member_CompanyCode As New GBString
    Public FamilyChef As New GBBoolean
    Public FamilyLink_ListCode As New GBString

    '##ModelId=3B8D1133003C
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MRClient.AddNewGRFamily(Me, GCommit)
    End Function

End Class
