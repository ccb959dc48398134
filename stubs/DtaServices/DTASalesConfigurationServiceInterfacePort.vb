' Stand-in for the DTA sales configuration web service that 003_DALTALIN (GetSalesConfigurationService)
' and 004_GarsaRen's import call; hosted by stubs/SoapHost at .../DTASalesConfigurationServiceInterfacePort.
' It answers its version and the sale channels and points of sale of DtaCatalog.xml (DtaCatalogData).
Imports DALTALIN.SalesConfigurationService

<WebService(Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgws")>
Public Class DTASalesConfigurationServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs"
    Private Const Ws As String = "http://www.torvozo.com/dta/salescfg/v1/salescfgws:"

    <WebMethod(), SoapDocumentMethod(Ws & "getVersionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetVersion(<XmlElement([Namespace]:=Msgs)> ByVal GetVersionRequest As GetVersionRequest) As <XmlElement("GetVersionResponse", [Namespace]:=Msgs)> GetVersionResponse
        Return New GetVersionResponse With {.SystemName = "DtaServices stand-in", .ServiceName = "SalesConfiguration", .MajorVersion = "1"}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getPointOfSalesIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetPointOfSales(<XmlElement([Namespace]:=Msgs)> ByVal GetPointOfSalesRequest As GetPointOfSalesRequest) As <XmlArray("GetPointOfSalesResponse", [Namespace]:=Msgs), XmlArrayItem("PointOfSale", IsNullable:=False)> PointOfSale()
        Return DtaCatalogData.Load().PointOfSales
    End Function

    ''' <summary>The sale channels whose name is the one asked (all when none is).</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "getNamedClientsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetNamedClients(<XmlElement([Namespace]:=Msgs)> ByVal GetNamedClientsRequest As GetNamedClientsRequest) As <XmlArray("GetNamedClientsResponse", [Namespace]:=Msgs), XmlArrayItem("NamedClient", IsNullable:=False)> NamedClient()
        Dim name As String = GetNamedClientsRequest.Name
        Return DtaCatalogData.Load().SaleChannels.Where(Function(c) String.IsNullOrEmpty(name) OrElse c.Name.Equals(name, StringComparison.InvariantCultureIgnoreCase)).ToArray()
    End Function
End Class
