' Stand-in for the DTA contact web service that 004_GarsaRen's connection test calls; hosted by
' stubs/SoapHost at .../DTAContactServiceInterfacePort. It keeps no contacts: every search finds none.
Imports DALTALIN.ContactService

<WebService(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactws")>
Public Class DTAContactServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/saleschannel/v16/contactmsgs"

    <WebMethod(), SoapDocumentMethod("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetContacts(<XmlElement([Namespace]:=Msgs)> ByVal GetContactsRequest As GetContactsRequest) As <XmlElement("GetContactsResponse", [Namespace]:=Msgs)> GetContactsResponse
        Return New GetContactsResponse
    End Function
End Class
