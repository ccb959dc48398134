#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' Code and text of a failed item. The per-item error lists derive from it; an empty list means every item went through.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
<XmlInclude(GetType(CancelationError))>
<XmlInclude(GetType(IdentificationError))>
<XmlInclude(GetType(PermissionError))>
Public Class ErrorInformation
    Public Property ErrorCode As String
    Public Property ErrorMessage As String
End Class
