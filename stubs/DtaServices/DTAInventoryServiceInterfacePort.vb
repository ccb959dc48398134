' Stand-in for the DTA inventory web service that 003_DALTALIN (GAccessControlDTA.GetInventoryService)
' calls; hosted by stubs/SoapHost at .../DTAInventoryServiceInterfacePort. Only GetVersion, that the
' online check calls, is served: it answers the stand-in's name and version and the time now.
Imports DALTALIN.InventoryService

<WebService(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/inventoryws")>
Public Class DTAInventoryServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"

    <WebMethod(), SoapDocumentMethod("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getVersionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetVersion(<XmlElement([Namespace]:=Msgs)> ByVal GetVersionRequest As GetVersionRequest) As <XmlElement("GetVersionResponse", [Namespace]:=Msgs)> GetVersionResponse
        Return New GetVersionResponse With {.SystemName = "DtaServices stand-in", .ServiceName = "Inventory", .MajorVersion = "16", .MinorVersion = "0", .MicroVersion = "0", .SystemDate = Date.UtcNow}
    End Function
End Class
