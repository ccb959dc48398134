''' <summary>
''' A ride contract: its invoicing mode (a GSDControl.IRide.RideForInvoicingModeEnum value) and,
''' per sale price group, the valorisation price group its rides are priced with.
''' </summary>
Public Class GContract
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public InvoiceMode As Integer
    ''' <summary>Sale group company, code, valorisation group company, code (Nothing: no valorisation).</summary>
    Friend ReadOnly PriceGroups As New List(Of String())

    Public Sub GetSalePriceGroupeList(ByRef SalePriceGroups As GBasic.GCollectionGCodeAndCompany)
        For Each PG As String() In PriceGroups
            SalePriceGroups.Add(New GBasic.GCodeAndCompany(PG(1), PG(0)), Nothing, Nothing, Nothing)
        Next
    End Sub

    ''' <summary>The valorisation group of a sale price group, or Nothing when it has none.</summary>
    Public Function ValorisationPriceGroup(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString) As GBasic.GCodeAndCompany
        For Each PG As String() In PriceGroups
            If PG(0) = CompanyCode.Value AndAlso PG(1) = Code.Value AndAlso Not String.IsNullOrEmpty(PG(3)) Then Return New GBasic.GCodeAndCompany(PG(3), PG(2))
        Next
        Return Nothing
    End Function
End Class
