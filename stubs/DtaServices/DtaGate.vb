' Client of the stand-in turnstile (DTAPermissionServiceInterfacePort.PassGate): the host's example and tests pass
' a gate with a permission, as a skier would, so that the permission has a ride history to read.
<WebServiceBinding(Name:="DtaGate", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissionws")>
Public Class DtaGate
    Inherits SoapHttpClientProtocol

    ''' <summary>BaseUrl: the BaseServiceURL of the DTA services.</summary>
    Public Sub New(ByVal BaseUrl As String)
        Url = BaseUrl & "/webservice/sc/v16/services/DTAPermissionServiceInterfacePort"
    End Sub

    <SoapDocumentMethod("http://www.torvozo.com/dta/saleschannel/v16/permissionws/PassGate")>
    Public Function PassGate(ByVal SerialNumber As String, ByVal Area As String) As DALTALIN.PermissionService.AccessInfoEnum
        Return CType(Invoke("PassGate", New Object() {SerialNumber, Area})(0), DALTALIN.PermissionService.AccessInfoEnum)
    End Function
End Class
