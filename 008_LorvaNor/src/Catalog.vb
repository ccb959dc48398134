#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' The orderable product catalogue that GetProductCatalog returns. Products and the print masks, media,
''' attribute types, time periods, categories, price lists and tax rates they refer to by id.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class Catalog
    <XmlArrayItem(IsNullable:=False)>
    Public Property Products As Product()
    <XmlArrayItem(IsNullable:=False)>
    Public Property PrintMasks As PrintMask()
    <XmlArrayItem(IsNullable:=False)>
    Public Property TicketMedias As TicketMedia()
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property AttributeTypes As AttributeType()
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property TimePeriods As TimePeriod()
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Categories As Category()
    <XmlArrayItem(IsNullable:=False)>
    Public Property PriceLists As PriceList()
    <XmlArrayItem(IsNullable:=False)>
    Public Property TaxRates As TaxRate()
End Class
