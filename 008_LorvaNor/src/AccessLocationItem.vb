#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' Online status of one access location (CheckOnlineStatus).
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor", IncludeInSchema:=True)>
Public Class AccessLocationItem
    Public Property AccessLocationId As String
    ''' <summary>
    ''' Name can carry several LocalizedText items. They serialize in the common namespace, while
    ''' the class itself is in the contractor namespace.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Name As LocalizedText()
    Public Property SystemOnlineFlag As Boolean
End Class
