' One-off time period between two DateTime values, unlike the recurring series types.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class TimeRange
    Inherits TimePeriod

    Public Property Start As DateTime
    ''' <summary>
    ''' The brackets escape the End keyword; the XML element is still named End.
    ''' </summary>
    Public Property [End] As DateTime
End Class
