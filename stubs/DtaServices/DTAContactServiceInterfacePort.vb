' Stand-in for the DTA contact web service that 003_DALTALIN (GDataProxy.GetContact, GetPhotoContact) and
' 004_GarsaRen's connection test call; hosted by stubs/SoapHost at .../DTAContactServiceInterfacePort. It keeps the
' contacts the web shop registers (SaveContact, the web shop's part; DtaWebShop is its client) with their photo, and
' answers them by id (GetContact, GetContactImage; a contact it doesn't hold is a fault). GetContacts finds none.
Imports DALTALIN.ContactService

<WebService(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactws")>
Public Class DTAContactServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/saleschannel/v16/contactmsgs"
    Private Const Ws As String = "http://www.torvozo.com/dta/saleschannel/v16/contactws:"

    <WebMethod(), SoapDocumentMethod(Ws & "getContactsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetContacts(<XmlElement([Namespace]:=Msgs)> ByVal GetContactsRequest As GetContactsRequest) As <XmlElement("GetContactsResponse", [Namespace]:=Msgs)> GetContactsResponse
        Return New GetContactsResponse
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getContactIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetContact(<XmlElement([Namespace]:=Msgs)> ByVal GetContactRequest As GetContactRequest) As <XmlElement("GetContactResponse", [Namespace]:=Msgs)> GetContactResponse
        SyncLock DtaStore.Lock
            Return New GetContactResponse With {.Contact = Held(GetContactRequest.ContactId)}
        End SyncLock
    End Function

    ''' <summary>The contact's photo; none when it was registered without one.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "getContactImageIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetContactImage(<XmlElement([Namespace]:=Msgs)> ByVal GetContactImageRequest As GetContactImageRequest) As <XmlElement("GetContactImageResponse", [Namespace]:=Msgs)> GetContactImageResponse
        SyncLock DtaStore.Lock
            Dim photo As Byte() = DtaStore.ContactPhotos(Held(GetContactImageRequest.ContactId).Id)
            Return New GetContactImageResponse With {.Image = If(photo Is Nothing, Nothing, New Image With {.Data = photo, .Length = CULng(photo.Length)})}
        End SyncLock
    End Function

    ''' <summary>The web shop's part: keeps the contact (a new id when it has none) and its photo; answers its id.</summary>
    <WebMethod()>
    Public Function SaveContact(ByVal Contact As Contact, ByVal Photo As Byte()) As String
        SyncLock DtaStore.Lock
            If String.IsNullOrEmpty(Contact.Id) Then Contact.Id = "K" & (DtaStore.Contacts.Count + 1)
            DtaStore.Contacts(Contact.Id) = Contact
            DtaStore.ContactPhotos(Contact.Id) = Photo
            Return Contact.Id
        End SyncLock
    End Function

    Private Shared Function Held(ByVal ContactId As String) As Contact
        If Not DtaStore.Contacts.ContainsKey(ContactId) Then Throw New SoapException("ContactNotFoundException " & ContactId, SoapException.ClientFaultCode)
        Return DtaStore.Contacts(ContactId)
    End Function
End Class
