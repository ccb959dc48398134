' Defines the XML message bodies for pricing, price-category, price-list, identification-type,
' product-group and ticket-definition calls, each a plain class whose private fields are exposed
' one-to-one through public properties for XmlSerializer. Serialization turns each public property
' into a child element in the messages namespace, and deserialization fills the properties back
' from those elements. Value-type members paired with a Boolean XxxSpecified property are optional
' in the XML. The serializer writes them only when that flag is True, and sets the flag when it
' reads the element. Members without such a flag are always written, even when they hold their
' default value. Reference members such as strings and arrays are left out when they are Nothing.
Option Strict On
Option Explicit On


Namespace InventoryService
    
    ''' <summary>
    ''' AnonymousType together with the namespace places these elements in the messages namespace
    ''' rather than under a named schema type. DebuggerStepThrough makes the debugger step over the
    ''' trivial accessors below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class CalculatePriceRequest
        
        ''' <summary>
        ''' A Nothing product id produces no ProductId element, and reading a message without that
        ''' element leaves this field Nothing.
        ''' </summary>
        Private productIdField As String
        
        ''' <summary>
        ''' No Specified flag accompanies this enum, so CurrencyCode is always written, and an unset
        ''' request sends the enum member whose value is zero.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        Private contactIdField As String
        
        ''' <summary>
        ''' The value is unsigned, so the range runs from 0 up to ULong.MaxValue. A negative number
        ''' can't be stored, and converting one under Option Strict raises an overflow error rather
        ''' than wrapping.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' This flag gates whether Quantity reaches the XML at all. Setting Quantity to 5 with the
        ''' flag left False sends no quantity element.
        ''' </summary>
        Private quantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds either a Date or a Value, and the runtime type of the object decides which element
        ''' name is written.
        ''' </summary>
        Private itemField As Object
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        ''' <summary>
        ''' Always serialized because it has no Specified companion, so an untouched request sends
        ''' DepotTicket as false rather than omitting it.
        ''' </summary>
        Private depotTicketField As Boolean
        
        ''' <summary>
        ''' Without OrderDateSpecified set to True this date is dropped on output, and after reading
        ''' a message it keeps Date.MinValue when the element was absent.
        ''' </summary>
        Private orderDateField As Date
        
        Private orderDateFieldSpecified As Boolean
        
        Private validityStartField As Date
        
        Private validityStartFieldSpecified As Boolean
        
        Private additionalProductItemOfIdField As String
        
        Private packageItemOfIdField As String
        
        Private promotionCodeField As String
        
        ''' <summary>
        ''' As a reference member, a Nothing identification is omitted from the XML, not sent empty.
        ''' </summary>
        Private identificationField As Identification
        
        Private identificationTypeField As IdentificationType
        
        ''' <summary>
        ''' Each of the five count fields from here on has its own Specified flag, so any subset can
        ''' be sent. A count can be sent as 0 only when its flag is True, which tells an explicit
        ''' zero apart from an absent count.
        ''' </summary>
        Private orderTicketCountField As ULong
        
        Private orderTicketCountFieldSpecified As Boolean
        
        Private orderMerchandizeCountField As ULong
        
        Private orderMerchandizeCountFieldSpecified As Boolean
        
        Private orderPackageCountField As ULong
        
        Private orderPackageCountFieldSpecified As Boolean
        
        Private packageTicketCountField As ULong
        
        Private packageTicketCountFieldSpecified As Boolean
        
        Private packageMerchandizeCountField As ULong
        
        Private packageMerchandizeCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' The country and language enums are optional, unlike CurrencyCode, which is always
        ''' written.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Private languageCodeField As LanguageCodeEnum
        
        Private languageCodeFieldSpecified As Boolean
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' After a message is read, check QuantitySpecified before trusting this value, because an
        ''' absent element leaves it at 0.
        ''' </summary>
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still finds it by its
        ''' name pattern, so renaming either this property or Quantity breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The two attributes form a choice. A Date value is written as a ValidityEnd element and a
        ''' Value instance as a Value element. Any other object type makes serialization fail, and
        ''' Nothing writes neither element. On reading, whichever of the two elements is present
        ''' decides the type stored here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ValidityEnd", GetType(Date)),  _
         System.Xml.Serialization.XmlElementAttribute("Value", GetType(Value))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading a message with no DepotTicket element leaves this False, which looks the same as
        ''' an explicit false.
        ''' </summary>
        Public Property DepotTicket() As Boolean
            Get
                Return Me.depotTicketField
            End Get
            Set
                Me.depotTicketField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a full date-time, since no DataType is declared, unlike the date-only
        ''' member of CalculateTaxedProductPriceRequest.
        ''' </summary>
        Public Property OrderDate() As Date
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting OrderDate alone isn't enough. This must also be True, or the date stays out of
        ''' the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderDateSpecified() As Boolean
            Get
                Return Me.orderDateFieldSpecified
            End Get
            Set
                Me.orderDateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' ValidityStart is optional here through ValidityStartSpecified, while the end of the
        ''' range travels through Item.
        ''' </summary>
        Public Property ValidityStart() As Date
            Get
                Return Me.validityStartField
            End Get
            Set
                Me.validityStartField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidityStartSpecified() As Boolean
            Get
                Return Me.validityStartFieldSpecified
            End Get
            Set
                Me.validityStartFieldSpecified = value
            End Set
        End Property
        
        Public Property AdditionalProductItemOfId() As String
            Get
                Return Me.additionalProductItemOfIdField
            End Get
            Set
                Me.additionalProductItemOfIdField = value
            End Set
        End Property
        
        Public Property PackageItemOfId() As String
            Get
                Return Me.packageItemOfIdField
            End Get
            Set
                Me.packageItemOfIdField = value
            End Set
        End Property
        
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with IdentificationType. Both are independent properties, so nothing here checks
        ''' that they agree.
        ''' </summary>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        Public Property IdentificationType() As IdentificationType
            Get
                Return Me.identificationTypeField
            End Get
            Set
                Me.identificationTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' OrderTicketCount is written only when OrderTicketCountSpecified is True. The same holds
        ''' for the other order and package counts.
        ''' </summary>
        Public Property OrderTicketCount() As ULong
            Get
                Return Me.orderTicketCountField
            End Get
            Set
                Me.orderTicketCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderTicketCountSpecified() As Boolean
            Get
                Return Me.orderTicketCountFieldSpecified
            End Get
            Set
                Me.orderTicketCountFieldSpecified = value
            End Set
        End Property
        
        Public Property OrderMerchandizeCount() As ULong
            Get
                Return Me.orderMerchandizeCountField
            End Get
            Set
                Me.orderMerchandizeCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderMerchandizeCountSpecified() As Boolean
            Get
                Return Me.orderMerchandizeCountFieldSpecified
            End Get
            Set
                Me.orderMerchandizeCountFieldSpecified = value
            End Set
        End Property
        
        Public Property OrderPackageCount() As ULong
            Get
                Return Me.orderPackageCountField
            End Get
            Set
                Me.orderPackageCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderPackageCountSpecified() As Boolean
            Get
                Return Me.orderPackageCountFieldSpecified
            End Get
            Set
                Me.orderPackageCountFieldSpecified = value
            End Set
        End Property
        
        Public Property PackageTicketCount() As ULong
            Get
                Return Me.packageTicketCountField
            End Get
            Set
                Me.packageTicketCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackageTicketCountSpecified() As Boolean
            Get
                Return Me.packageTicketCountFieldSpecified
            End Get
            Set
                Me.packageTicketCountFieldSpecified = value
            End Set
        End Property
        
        Public Property PackageMerchandizeCount() As ULong
            Get
                Return Me.packageMerchandizeCountField
            End Get
            Set
                Me.packageMerchandizeCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackageMerchandizeCountSpecified() As Boolean
            Get
                Return Me.packageMerchandizeCountFieldSpecified
            End Get
            Set
                Me.packageMerchandizeCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The enum value takes effect on the wire only together with CountryCodeSpecified. Reading
        ''' a message without the element leaves this at the enum's zero member.
        ''' </summary>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Behaves like CountryCode: it is sent only when LanguageCodeSpecified is True.
        ''' </summary>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LanguageCodeSpecified() As Boolean
            Get
                Return Me.languageCodeFieldSpecified
            End Get
            Set
                Me.languageCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for pricing many products at once. Unlike the single-product request, its
    ''' validity range and currency are mandatory members with no Specified flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class CalculatePricesRequest
        
        ''' <summary>
        ''' A Nothing array writes no ProductIds elements at all, and an empty array writes none
        ''' either.
        ''' </summary>
        Private productIdsField() As String
        
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Neither validity date has a Specified flag, so both are always written. An unset one
        ''' goes out as Date.MinValue rather than being omitted.
        ''' </summary>
        Private validityStartField As Date
        
        Private validityEndField As Date
        
        Private orderDateField As Date
        
        Private orderDateFieldSpecified As Boolean
        
        Private promotionCodeField As String
        
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Private languageCodeField As LanguageCodeEnum
        
        Private languageCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' XmlElement on an array flattens it. Each id becomes its own sibling ProductIds element
        ''' with no wrapping parent, so three ids produce three repeated ProductIds elements. On
        ''' reading, every such element is collected back into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ProductIds")>  _
        Public Property ProductIds() As String()
            Get
                Return Me.productIdsField
            End Get
            Set
                Me.productIdsField = value
            End Set
        End Property
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        Public Property ValidityStart() As Date
            Get
                Return Me.validityStartField
            End Get
            Set
                Me.validityStartField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the single-product request, where ValidityEnd is one arm of the Item choice, here
        ''' it is a plain mandatory date.
        ''' </summary>
        Public Property ValidityEnd() As Date
            Get
                Return Me.validityEndField
            End Get
            Set
                Me.validityEndField = value
            End Set
        End Property
        
        Public Property OrderDate() As Date
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Of the dates in this request, only OrderDate is optional, and this flag switches it on.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderDateSpecified() As Boolean
            Get
                Return Me.orderDateFieldSpecified
            End Get
            Set
                Me.orderDateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Left out of the XML when Nothing, so no promotion is sent unless a code is assigned.
        ''' </summary>
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
        
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LanguageCodeSpecified() As Boolean
            Get
                Return Me.languageCodeFieldSpecified
            End Get
            Set
                Me.languageCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for computing the taxed price of one product. Only country and language are
    ''' optional, and the remaining members are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class CalculateTaxedProductPriceRequest
        
        Private productIdField As String
        
        ''' <summary>
        ''' A Nothing price is omitted from the XML, since this is a reference member without
        ''' IsNullable.
        ''' </summary>
        Private productPriceField As Money
        
        ''' <summary>
        ''' Always serialized. False is sent explicitly and can't be told apart from "not set" on
        ''' the receiving side.
        ''' </summary>
        Private netPriceField As Boolean
        
        Private dateField As Date
        
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Private languageCodeField As LanguageCodeEnum
        
        Private languageCodeFieldSpecified As Boolean
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ProductPrice() As Money
            Get
                Return Me.productPriceField
            End Get
            Set
                Me.productPriceField = value
            End Set
        End Property
        
        Public Property NetPrice() As Boolean
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date, so any time of day on
        ''' the value is dropped on output and comes back as midnight when read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LanguageCodeSpecified() As Boolean
            Get
                Return Me.languageCodeFieldSpecified
            End Get
            Set
                Me.languageCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body naming a catalog and optionally asking for special-use-case categories as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetPriceCategoriesRequest
        
        Private catalogIdField As String
        
        ''' <summary>
        ''' The Boolean is sent only when IncludeSpecialUseCaseCategoriesSpecified is True. Setting
        ''' this to True without the flag sends nothing.
        ''' </summary>
        Private includeSpecialUseCaseCategoriesField As Boolean
        
        Private includeSpecialUseCaseCategoriesFieldSpecified As Boolean
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        Public Property IncludeSpecialUseCaseCategories() As Boolean
            Get
                Return Me.includeSpecialUseCaseCategoriesField
            End Get
            Set
                Me.includeSpecialUseCaseCategoriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeSpecialUseCaseCategoriesSpecified() As Boolean
            Get
                Return Me.includeSpecialUseCaseCategoriesFieldSpecified
            End Get
            Set
                Me.includeSpecialUseCaseCategoriesFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body carrying the price categories as one wrapped list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetPriceCategoriesResponse
        
        Private priceCategoriesField() As Category
        
        ''' <summary>
        ''' XmlArrayItem writes a PriceCategories wrapper whose children are Category elements in
        ''' the common catalog data namespace. With IsNullable False, Nothing entries are skipped
        ''' instead of being written as nil, and a Nothing array produces no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property PriceCategories() As Category()
            Get
                Return Me.priceCategoriesField
            End Get
            Set
                Me.priceCategoriesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetPriceListsResponse
        
        ''' <summary>
        ''' Response body wrapping an array of price lists.
        ''' </summary>
        Private priceListsField() As PriceList
        
        ''' <summary>
        ''' Items sit inside a PriceLists wrapper and use the catalog data namespace, not the
        ''' messages namespace of the wrapper. Reading with the wrong namespace on either side
        ''' leaves the array empty or Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property PriceLists() As PriceList()
            Get
                Return Me.priceListsField
            End Get
            Set
                Me.priceListsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetIdentificationTypesResponse
        
        ''' <summary>
        ''' Response body holding the available identification types as a wrapped list.
        ''' </summary>
        Private identificationTypeListField() As IdentificationType
        
        ''' <summary>
        ''' The list element lives in the messages namespace, while each IdentificationType item is
        ''' qualified with the common data namespace, and Nothing entries are not written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property IdentificationTypeList() As IdentificationType()
            Get
                Return Me.identificationTypeListField
            End Get
            Set
                Me.identificationTypeListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for product groups. Every member is mandatory or a reference, so there are no
    ''' Specified flags, and the group type enum is always sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetProductGroupsRequest
        
        ''' <summary>
        ''' With no Specified flag, an unset request sends the zero-valued ProductGroupTypeEnum
        ''' member.
        ''' </summary>
        Private productGroupTypeField As ProductGroupTypeEnum
        
        Private productIdField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        ''' <summary>
        ''' Like the other string members here, it is omitted when Nothing and stays Nothing when
        ''' the element is absent on reading.
        ''' </summary>
        Private ownerShortNameField As String
        
        Public Property ProductGroupType() As ProductGroupTypeEnum
            Get
                Return Me.productGroupTypeField
            End Get
            Set
                Me.productGroupTypeField = value
            End Set
        End Property
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
        
        Public Property OwnerShortName() As String
            Get
                Return Me.ownerShortNameField
            End Get
            Set
                Me.ownerShortNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetProductGroupsResponse
        
        Private productGroupsField() As ProductGroup
        
        ''' <summary>
        ''' The item name is set explicitly to ProductGroups, so the XML nests ProductGroups items
        ''' inside a ProductGroups wrapper, with the items in the inventory data namespace. Changing
        ''' that name would stop existing messages from deserializing into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ProductGroups", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorydata", IsNullable:=false)>  _
        Public Property ProductGroups() As ProductGroup()
            Get
                Return Me.productGroupsField
            End Get
            Set
                Me.productGroupsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body naming a catalog and a ticket definition, both as optional strings that are
    ''' omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetTicketDefinitionMandatoryDataRequest
        
        ''' <summary>
        ''' Only the two strings travel, so the receiver gets whatever combination is set, including
        ''' neither one.
        ''' </summary>
        Private catalogIdField As String
        
        Private ticketDefinitionNameField As String
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        Public Property TicketDefinitionName() As String
            Get
                Return Me.ticketDefinitionNameField
            End Get
            Set
                Me.ticketDefinitionNameField = value
            End Set
        End Property
    End Class
    
End Namespace
