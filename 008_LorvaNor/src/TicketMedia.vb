' Describes one ticket medium: its identity and localized texts, media type, print and erase
' intensities, erase mode and boolean handling flags, all serialized as plain elements.
#Region "Using directives"

Imports System.ComponentModel
Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class TicketMedia
    Public Property Id As String
    ''' <summary>
    ''' Name and Description items are qualified with the namespace of the common types rather than
    ''' this class's own, so the LocalizedText elements match that schema.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Name As LocalizedText()
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Description As LocalizedText()
    Public Property Abbreviation As String
    Public Property TicketMediaType As TicketMediaTypeEnum
    Public Property PrintIntensity As Decimal
    Public Property Erasable As Boolean
    Public Property FanFold As Boolean
    Public Property SymmetricBarcode As Boolean
    Public Property EraseIntensity As Decimal
    Public Property EraseMode As TicketEraseModeEnum
End Class
