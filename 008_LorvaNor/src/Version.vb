#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' The service version that GetVersion returns (the contract's own type, not System.Version).
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class Version
    Public Property Major As Integer
    Public Property Minor As Integer
    Public Property Build As Integer
    Public Property Description As String
End Class
