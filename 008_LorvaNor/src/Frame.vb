' Frame setting for a print mask item, holding only its Color.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class Frame
    ''' <remarks/>
    Public Property FrameColor As Color
End Class
