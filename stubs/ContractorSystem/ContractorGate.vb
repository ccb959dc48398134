' Client of the stand-in turnstile (ContractorSystemService.PassGate): the example and tests pass an access location of
' the contractor with a permission, as a skier would, so that the permission is consumed.
Imports System.Web.Services
Imports System.Web.Services.Protocols

<WebServiceBinding(Name:="ContractorGate", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorservice")>
Public Class ContractorGate
    Inherits SoapHttpClientProtocol

    ''' <summary>Url: the contractor service's Url.</summary>
    Public Sub New(ByVal Url As String)
        Me.Url = Url
    End Sub

    <SoapDocumentMethod("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/PassGate")>
    Public Function PassGate(ByVal SerialNumber As String, ByVal AccessLocationId As String) As Boolean
        Return CBool(Invoke("PassGate", New Object() {SerialNumber, AccessLocationId})(0))
    End Function
End Class
