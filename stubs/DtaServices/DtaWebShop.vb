' Client of the web shop's side of the contact stand-in (DTAContactServiceInterfacePort.SaveContact): the host's
' example and tests register a customer, as the web shop does before it takes a reservation naming that contact.
<WebServiceBinding(Name:="DtaWebShop", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactws")>
Public Class DtaWebShop
    Inherits SoapHttpClientProtocol

    ''' <summary>BaseUrl: the BaseServiceURL of the DTA services.</summary>
    Public Sub New(ByVal BaseUrl As String)
        Url = BaseUrl & "/webservice/sc/v16/services/DTAContactServiceInterfacePort"
    End Sub

    ''' <summary>Registers the contact and its photo (Nothing: none); answers the contact's id.</summary>
    <SoapDocumentMethod("http://www.torvozo.com/dta/saleschannel/v16/contactws/SaveContact")>
    Public Function SaveContact(ByVal Contact As DALTALIN.ContactService.Contact, ByVal Photo As Byte()) As String
        Return CStr(Invoke("SaveContact", New Object() {Contact, Photo})(0))
    End Function
End Class
