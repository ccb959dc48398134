#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class PermissionError
    Inherits ErrorInformation
    ''' <summary>
    ''' Names the serial whose call item failed, including an unknown serial such as "404".
    ''' </summary>
    Public Property PermissionSerialNumber As String
End Class
