''' <summary>The members of GCashDeskModel (a sale profile) that the catalogue importer (004) uses: its companies and price groups.</summary>
Partial Public Class GCashDeskModel
    Public CompanyCode As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
    Public Geographic As New GBasic.GBBoolean
    Public LockContractCustomer As New GBasic.GBBoolean
    Public Valid As New GBasic.GBBoolean

    ''' <summary>
    ''' ExternalRef goes through GGData.Text before binding; the collection holds every profile with
    ''' that reference, possibly none.
    ''' </summary>
    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GCashDeskModel)
        Return GGData.Rows(Of GCashDeskModel)("SELECT * FROM CashDeskModel WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function

    ''' <summary>
    ''' IsNew is set to True before the save, whatever Save returns.
    ''' </summary>
    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("CashDeskModel", Me, True)
    End Function

    ''' <summary>Links the profile to Company (Subordinate: the company's sales follow the profile).</summary>
    Public Function LinkCompany(ByRef Company As GCompany, ByRef Subordinate As GBasic.GBBoolean, ByRef IsNew As Boolean) As Boolean
        ' Adds a link row on each call without checking for an existing one, so a repeated link
        ' leaves it to the table whether a second row appears or the insert fails.
        IsNew = True
        Return GGData.DataBase.Execute("INSERT INTO CashDeskModelCompany (CashDeskModel_CompanyCode, CashDeskModel_Code, Company_Code, Subordinate) VALUES (@p0, @p1, @p2, @p3)", CompanyCode.Value, Code.Value, Company.Code.Value, Subordinate.Value)
    End Function

    ''' <summary>The price groups the profile sells.</summary>
    Public Function GetAllowedPGList(ByRef List As GBasic.GCollectionGCodeAndCompany) As Boolean
        ' A new collection replaces whatever List held, so an empty result still gives an empty
        ' collection, and the method returns True even then.
        List = New GBasic.GCollectionGCodeAndCompany
        For Each Row In GGData.DataBase.Query("SELECT PriceGroup_CompanyCode, PriceGroup_Code FROM CashDeskModelPriceGroup WHERE CashDeskModel_CompanyCode=@p0 AND CashDeskModel_Code=@p1", CompanyCode.Value, Code.Value)
            ' GCodeAndCompany takes the code first and the company second, the reverse of the
            ' column order in the query.
            List.Add(New GBasic.GCodeAndCompany(CStr(Row("PriceGroup_Code")), CStr(Row("PriceGroup_CompanyCode"))), Nothing, Nothing, Nothing)
        Next
        Return True
    End Function

    Public Function UnLinkPriceGroup(ByRef PriceGroup As GPriceGroup, ByRef InTransaction As Boolean) As Boolean
        ' Removes only the link row matching all four keys; the profile and the price group rows
        ' stay.
        Return GGData.DataBase.Execute("DELETE FROM CashDeskModelPriceGroup WHERE CashDeskModel_CompanyCode=@p0 AND CashDeskModel_Code=@p1 AND PriceGroup_CompanyCode=@p2 AND PriceGroup_Code=@p3", CompanyCode.Value, Code.Value, PriceGroup.CompanyCode.Value, PriceGroup.Code.Value)
    End Function
End Class
