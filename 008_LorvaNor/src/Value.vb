#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class Value
    Public Property Amount As Decimal
    ''' <summary>
    ''' Amount counts in Unit; the example client books DAYS as Amount with Unit Day.
    ''' </summary>
    Public Property Unit As ValueUnitEnum
End Class
