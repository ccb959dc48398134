#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class BinaryAttributeType
    Inherits AttributeType
    Public Property MaxLength As ULong
    ''' <summary>
    ''' MaxLength is only written when MaxLengthSpecified is True, so an unset limit never goes out
    ''' as 0.
    ''' </summary>
    <XmlIgnore()>
    Public Property MaxLengthSpecified As Boolean
End Class
