' Abstract base for elements placed on a print mask. It holds position and size as Coordinates, a
' decimal angle, a Frame and a usage value, and XmlInclude registers the bitmap and text
' subclasses.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
<XmlInclude(GetType(BitmapPrintMaskItem))>
<XmlInclude(GetType(TextPrintMaskItem))>
Public MustInherit Class PrintMaskItem
    ''' <remarks/>
    Public Property Location As Coordinates

    ''' <remarks/>
    Public Property Size As Coordinates

    ''' <remarks/>
    Public Property Angle As Decimal

    ''' <remarks/>
    Public Property Frame As Frame

    ''' <remarks/>
    Public Property Usage As PrintMaskUsageEnum
End Class
