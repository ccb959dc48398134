' Stand-in for the DTA inventory web service (see DTAInventoryServiceInterfacePort.vb): the calls of
' 004_GarsaRen's import, answered from DtaCatalog.xml (DtaCatalogData).
Imports DALTALIN.InventoryService

Partial Public Class DTAInventoryServiceInterfacePort
    Private Const Ws As String = "http://www.torvozo.com/dta/saleschannel/v16/inventoryws:"

    <WebMethod(), SoapDocumentMethod(Ws & "getCatalogInfosIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetCatalogInfos(<XmlElement([Namespace]:=Msgs)> ByVal GetCatalogInfosRequest As GetCatalogInfosRequest) As <XmlElement("GetCatalogInfosResponse", [Namespace]:=Msgs)> GetCatalogInfosResponse
        Return New GetCatalogInfosResponse With {.CatalogInfos = DtaCatalogData.Load().Catalogs.Select(Function(c) c.Info).ToArray()}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getContractorIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetContractor(<XmlElement([Namespace]:=Msgs)> ByVal GetContractorRequest As GetContractorRequest) As <XmlElement("GetContractorResponse", [Namespace]:=Msgs)> GetContractorResponse
        Dim data As DtaCatalogData = DtaCatalogData.Load()
        If data.Contractor.Id <> GetContractorRequest.ContractorId Then Throw New SoapException("Unknown contractor " & GetContractorRequest.ContractorId, SoapException.ClientFaultCode)
        Return New GetContractorResponse With {.Contractor = data.Contractor}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getCatalogIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetCatalog(<XmlElement([Namespace]:=Msgs)> ByVal GetCatalogRequest As GetCatalogRequest) As <XmlElement("GetCatalogResponse", [Namespace]:=Msgs)> GetCatalogResponse
        Return New GetCatalogResponse With {.Catalog = DtaCatalogData.Load().Find(GetCatalogRequest.CatalogId).Catalog}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getCatalogVersionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetCatalogVersion(<XmlElement([Namespace]:=Msgs)> ByVal GetCatalogVersionRequest As GetCatalogVersionRequest) As <XmlElement("GetCatalogVersionResponse", [Namespace]:=Msgs)> GetCatalogVersionResponse
        Return New GetCatalogVersionResponse With {.CatalogVersion = DtaCatalogData.Load().Find(GetCatalogVersionRequest.CatalogId).Version}
    End Function

    ''' <summary>A price list of a catalogue by its id.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "getPriceListIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetPriceList(<XmlElement([Namespace]:=Msgs)> ByVal GetPriceListRequest As GetPriceListRequest) As <XmlElement("GetPriceListResponse", [Namespace]:=Msgs)> GetPriceListResponse
        Dim lists = DtaCatalogData.Load().Catalogs.SelectMany(Function(c) If(c.Catalog.PriceLists, New PriceList() {}))
        Return New GetPriceListResponse With {.PriceList = lists.FirstOrDefault(Function(l) l.Id = GetPriceListRequest.PriceListId)}
    End Function

    ''' <summary>The price of one unit of the product for its consumer and price category; a fault when none is set.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "calculatePriceIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CalculatePrice(<XmlElement([Namespace]:=Msgs)> ByVal CalculatePriceRequest As CalculatePriceRequest) As <XmlElement("CalculatePriceResponse", [Namespace]:=Msgs)> CalculatePriceResponse
        Dim r As CalculatePriceRequest = CalculatePriceRequest
        Dim price As DtaPrice = DtaCatalogData.Load().Catalogs.SelectMany(Function(c) c.Prices).FirstOrDefault(
            Function(p) p.ProductId = r.ProductId AndAlso (p.ConsumerCategoryId = "" OrElse p.ConsumerCategoryId = If(r.ConsumerCategoryId, "")) AndAlso (p.PriceCategoryId = "" OrElse p.PriceCategoryId = If(r.PriceCategoryId, "")))
        If price Is Nothing Then Throw New SoapException("No price for " & r.ProductId, SoapException.ClientFaultCode)
        Dim amount As Decimal = price.Amount * Math.Max(1UL, r.Quantity)
        Return New CalculatePriceResponse With {.CalculatedPrice = New CalculatedPrice With {.BestPrice = New Price With {.AmountGross = amount, .AmountGrossSpecified = True}}}
    End Function
End Class
