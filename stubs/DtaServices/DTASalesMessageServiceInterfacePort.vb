' Stand-in for the DTA sales message web service that 003_DALTALIN (GAccessControlDTA.GetNotification) calls;
' hosted by stubs/SoapHost at .../DTASalesMessageServiceInterfacePort. Its notifications tell what the other
' stand-ins did (blocks, unblocks, cancellations; DtaStore.Notify): those from the time stamp asked on.
Imports DALTALIN.SalesMessageService

<WebService(Namespace:="http://www.torvozo.com/dta/salesmessage/v1/messageservice")>
Public Class DTASalesMessageServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg"

    <WebMethod(), SoapDocumentMethod("http://www.torvozo.com/dta/salesmessage/v1/messageservice:getNotificationsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetNotifications(<XmlElement([Namespace]:=Msgs)> ByVal GetNotificationsRequest As GetNotificationsRequest) As <XmlArray("GetNotificationsResponse", [Namespace]:=Msgs), XmlArrayItem("Notifications", IsNullable:=False)> Notification()
        SyncLock DtaStore.Lock
            Return DtaStore.Notifications.Where(Function(n) n.ValidFrom >= GetNotificationsRequest.TimeStamp).ToArray()
        End SyncLock
    End Function
End Class
