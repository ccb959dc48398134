' Plain RGB colour with one byte per channel, so each component ranges from 0 to 255.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class Color
    Public Property R As Byte
    Public Property G As Byte
    Public Property B As Byte
End Class
