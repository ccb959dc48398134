#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class OrderStateHistory
    ''' <summary>
    ''' Each entry records one field change; ChangedAt has no Specified flag and is always
    ''' serialized.
    ''' </summary>
    Public Property FieldName As String
    Public Property FieldValue As String
    Public Property ChangedAt As DateTime
    Public Property ChangedByUserName As String
End Class
