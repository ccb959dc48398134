' Stand-in data of the DTA services (see DtaCatalogData.vb): the price of a product for a consumer and
' price category ("" for any).
Public Class DtaPrice
    <XmlAttribute> Public ProductId As String
    <XmlAttribute> Public ConsumerCategoryId As String = ""
    <XmlAttribute> Public PriceCategoryId As String = ""
    <XmlAttribute> Public Amount As Decimal
End Class
