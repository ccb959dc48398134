' Pair of decimal X and Y values, used by PrintMaskItem for both location and size.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class Coordinates
    ''' <remarks/>
    Public Property X As Decimal

    ''' <remarks/>
    Public Property Y As Decimal
End Class
