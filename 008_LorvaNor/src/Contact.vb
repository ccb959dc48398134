#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class Contact
    Public Property Id As String
    Public Property Title As String
    Public Property FirstName As String
    Public Property LastName As String
    ''' <summary>
    ''' Serialized as xs:date, so only the day of BirthDate is sent. The element is omitted unless
    ''' BirthDateSpecified is True.
    ''' </summary>
    <XmlElement(DataType:="date")>
    Public Property BirthDate As DateTime
    <XmlIgnore()>
    Public Property BirthDateSpecified As Boolean
    Public Property Email As String
    Public Property Phone As String
End Class
