#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class IdentificationError
    Inherits ErrorInformation
    ''' <summary>
    ''' Echoes the Identification that the failed entry referred to, beside the inherited code and
    ''' message.
    ''' </summary>
    Public Property Identification As Identification
End Class
