' Defines the XML message shapes for product searches, combined search-and-price requests, price
' results, paging, online status and identification media. XmlSerializer turns each public
' property into a child element of the same name, in the XML namespace set on its class. Every
' accessor only stores or returns its private field, so the only rules are those the serializer
' attributes express. Optional value-type members are paired with an XmlIgnore'd Specified flag
' that the serializer reads before writing and sets after reading. Identification data passes
' through the abstract Identification base, whose XmlInclude list names every concrete subclass
' the serializer accepts; Option Strict Off also allows late binding and implicit narrowing in
' this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class ProductSearchAndPriceCalculationCriteria
        
        ''' <summary>
        ''' Request criteria for finding products and pricing them in one call. It repeats most of
        ''' ProductSearchCriteria's filters and adds order context: contact, quantity, dates,
        ''' promotion code, identification, and order and package counts. String, array and
        ''' class-typed fields are left out of the XML while they are Nothing. Value-type fields
        ''' without a Specified partner are always written, and carry their type's default when
        ''' never assigned. These are currencyCodeField, depotTicketField, orderDateField and
        ''' validityStartField. The class is Partial, so another declaration of it can add members
        ''' without touching these serialized ones.
        ''' </summary>
        Private catalogIdField As String
        
        ''' <summary>
        ''' Reaches the XML only while ticketMediaTypeFieldSpecified is True, so assigning
        ''' TicketMediaType by itself leaves the element out of the request.
        ''' </summary>
        Private ticketMediaTypeField As TicketMediaTypeEnum
        
        Private ticketMediaTypeFieldSpecified As Boolean
        
        Private consumerCategoryIdField As String
        
        Private productCategoryIdField As String
        
        Private validityCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        Private issueValidityTimeRangeField As TimePeriodSearchCriteria
        
        ''' <summary>
        ''' Has no Specified partner in this class, unlike the same field in ProductSearchCriteria,
        ''' so a CurrencyCode element is always written; a request that never sets it still sends
        ''' the enum's zero value.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Left Nothing, the whole Attributes element is omitted; set to an empty array, an empty
        ''' wrapper element is still written.
        ''' </summary>
        Private attributesField() As Attribute
        
        Private natureField As ProductNatureEnum
        
        Private natureFieldSpecified As Boolean
        
        Private validationCodeField() As String
        
        Private productTypeField As ProductTypeEnum
        
        Private productTypeFieldSpecified As Boolean
        
        Private contactIdField As String
        
        ''' <summary>
        ''' ULong maps to an unsigned XML integer, so a negative quantity cannot be expressed; the
        ''' value travels only while quantityFieldSpecified is True.
        ''' </summary>
        Private quantityField As ULong
        
        Private quantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds either a Date or a Value object. Which one it holds decides the XML element name,
        ''' as set by the two XmlElementAttribute entries on Item.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Plain Boolean with no Specified flag, so DepotTicket is always written and reads as
        ''' False when never assigned.
        ''' </summary>
        Private depotTicketField As Boolean
        
        ''' <summary>
        ''' Always written. Left unassigned, it sends Date's default, midnight on 1 January of year
        ''' 1, rather than omitting the element; validityStartField behaves the same way.
        ''' </summary>
        Private orderDateField As Date
        
        Private validityStartField As Date
        
        Private additionalProductItemOfIdField As String
        
        Private packageItemOfIdField As String
        
        Private promotionCodeField As String
        
        ''' <summary>
        ''' Typed as the abstract Identification, so it can only hold an instance of a concrete
        ''' subclass or Nothing. The serializer marks the written element with an xsi:type attribute
        ''' naming the actual class, and on reading it uses that attribute to choose which subclass
        ''' to create.
        ''' </summary>
        Private identificationField As Identification
        
        ''' <summary>
        ''' A different type from Identification: it carries a name and localized descriptions, not
        ''' identifier values. It is omitted while Nothing.
        ''' </summary>
        Private identificationTypeField As IdentificationType
        
        ''' <summary>
        ''' The five order and package counters each pair a ULong with their own Specified flag, so
        ''' any subset of them can be sent. The class stores each value independently and derives
        ''' none from another.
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
        ''' Optional here, through countryCodeFieldSpecified. LicensePlateIdentification's Country,
        ''' by contrast, has no flag and is always written.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        Public Property TicketMediaType() As TicketMediaTypeEnum
            Get
                Return Me.ticketMediaTypeField
            End Get
            Set
                Me.ticketMediaTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself. When writing, the serializer checks it
        ''' to decide whether TicketMediaType is emitted; when reading, it sets it to True if that
        ''' element was present. After deserialization it therefore tells apart an absent value from
        ''' one equal to the enum's zero member. Every other Specified property in this file works
        ''' the same way for its own partner.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketMediaTypeSpecified() As Boolean
            Get
                Return Me.ticketMediaTypeFieldSpecified
            End Get
            Set
                Me.ticketMediaTypeFieldSpecified = value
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
        
        Public Property ProductCategoryId() As String
            Get
                Return Me.productCategoryIdField
            End Get
            Set
                Me.productCategoryIdField = value
            End Set
        End Property
        
        Public Property ValidityCategoryId() As String
            Get
                Return Me.validityCategoryIdField
            End Get
            Set
                Me.validityCategoryIdField = value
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
        
        Public Property IssueValidityTimeRange() As TimePeriodSearchCriteria
            Get
                Return Me.issueValidityTimeRangeField
            End Get
            Set
                Me.issueValidityTimeRangeField = value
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
        
        ''' <summary>
        ''' Written as an Attributes wrapper holding one lowercase attribute child per array entry.
        ''' With IsNullable false on the items, Nothing entries produce no child element, so the
        ''' count read back can be smaller than the count sent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("attribute", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        Public Property Nature() As ProductNatureEnum
            Get
                Return Me.natureField
            End Get
            Set
                Me.natureField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NatureSpecified() As Boolean
            Get
                Return Me.natureFieldSpecified
            End Get
            Set
                Me.natureFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElementAttribute on an array flattens it: each string becomes a sibling
        ''' ValidationCode element with no wrapper. For example, an array of two codes yields two
        ''' ValidationCode elements in a row, while an empty or Nothing array yields none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ValidationCode")>  _
        Public Property ValidationCode() As String()
            Get
                Return Me.validationCodeField
            End Get
            Set
                Me.validationCodeField = value
            End Set
        End Property
        
        Public Property ProductType() As ProductTypeEnum
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProductTypeSpecified() As Boolean
            Get
                Return Me.productTypeFieldSpecified
            End Get
            Set
                Me.productTypeFieldSpecified = value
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
        
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: Quantity = 3 with this flag still False sends no Quantity element; setting the
        ''' flag True makes the message carry Quantity with the value 3.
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
        ''' The two attributes form a choice. Assigning a Date writes a ValidityEnd element,
        ''' assigning a Value instance writes a Value element, and Nothing writes neither. On
        ''' reading, the element name decides which type Item receives. Assigning any other type
        ''' makes XmlSerializer fail with an InvalidOperationException when the object is written.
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
        
        Public Property DepotTicket() As Boolean
            Get
                Return Me.depotTicketField
            End Get
            Set
                Me.depotTicketField = value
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
        
        Public Property ValidityStart() As Date
            Get
                Return Me.validityStartField
            End Get
            Set
                Me.validityStartField = value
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
        ''' Only the subclasses listed in XmlInclude on Identification can be written here. A new
        ''' subclass must be added to that list, or the serializer rejects it at run time.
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
        ''' Example: OrderTicketCount = 2 with OrderTicketCountSpecified True and all other count
        ''' flags False sends only the OrderTicketCount element among the five counters.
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HashedCreditCard)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ETicketAbleIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class Identification
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class HashedCreditCard
        Inherits Identification
        
        ''' <summary>
        ''' One of the concrete Identification subclasses. The abstract base declares no members; it
        ''' exists so that its XmlInclude list tells the serializer which subclasses may appear
        ''' wherever an Identification is declared. The three strings here are stored exactly as
        ''' assigned; this class computes neither a hash nor a mask, and each is omitted while
        ''' Nothing.
        ''' </summary>
        Private hashedNoField As String
        
        Private maskedNoField As String
        
        Private cardTypeField As String
        
        Public Property HashedNo() As String
            Get
                Return Me.hashedNoField
            End Get
            Set
                Me.hashedNoField = value
            End Set
        End Property
        
        Public Property MaskedNo() As String
            Get
                Return Me.maskedNoField
            End Get
            Set
                Me.maskedNoField = value
            End Set
        End Property
        
        Public Property CardType() As String
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class LicensePlateIdentification
        Inherits Identification
        
        ''' <summary>
        ''' Identification by vehicle plate. LicenseNo, Province, LicenseType and Vehicle are plain
        ''' strings, each omitted from the XML while Nothing.
        ''' </summary>
        Private licenseNoField As String
        
        ''' <summary>
        ''' Has no Specified flag, so Country is always written, with the enum's zero value if never
        ''' set.
        ''' </summary>
        Private countryField As CountryCodeEnum
        
        Private provinceField As String
        
        Private licenseTypeField As String
        
        Private vehicleField As String
        
        Public Property LicenseNo() As String
            Get
                Return Me.licenseNoField
            End Get
            Set
                Me.licenseNoField = value
            End Set
        End Property
        
        Public Property Country() As CountryCodeEnum
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property Province() As String
            Get
                Return Me.provinceField
            End Get
            Set
                Me.provinceField = value
            End Set
        End Property
        
        Public Property LicenseType() As String
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        Public Property Vehicle() As String
            Get
                Return Me.vehicleField
            End Get
            Set
                Me.vehicleField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class ETicketAbleIdentification
        Inherits Identification
        
        ''' <summary>
        ''' Intermediate abstract level shared by BarcodeIdentification, GenericIdentification and
        ''' DataCarrierDescriptor. It repeats their XmlInclude entries so they also serialize where
        ''' an ETicketAbleIdentification is declared, and it adds this field, which all three
        ''' inherit. XmlSerializer writes base-class members before derived ones, so ETicketData
        ''' comes ahead of each subclass's own elements.
        ''' </summary>
        Private eTicketDataField As ETicketData
        
        Public Property ETicketData() As ETicketData
            Get
                Return Me.eTicketDataField
            End Get
            Set
                Me.eTicketDataField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Partial Public Class ETicketData
        
        ''' <summary>
        ''' Types in this class live in their own XML namespace, distinct from the identification
        ''' classes that embed ETicketData, so the child elements here are qualified differently
        ''' from their surrounding element.
        ''' </summary>
        Private recipientEmailField As String
        
        Private deliveryTypeField As DeliveryType
        
        ''' <summary>
        ''' Omitted while Nothing; when present it nests the status, web link and optional
        ''' cancellation flag of ETicketSystemResult.
        ''' </summary>
        Private eTicketSystemResultField As ETicketSystemResult
        
        Public Property RecipientEmail() As String
            Get
                Return Me.recipientEmailField
            End Get
            Set
                Me.recipientEmailField = value
            End Set
        End Property
        
        Public Property DeliveryType() As DeliveryType
            Get
                Return Me.deliveryTypeField
            End Get
            Set
                Me.deliveryTypeField = value
            End Set
        End Property
        
        Public Property ETicketSystemResult() As ETicketSystemResult
            Get
                Return Me.eTicketSystemResultField
            End Get
            Set
                Me.eTicketSystemResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Partial Public Class ETicketSystemResult
        
        ''' <summary>
        ''' Has no Specified partner, so Status is always written even when the object is built
        ''' empty. Canceled, by contrast, is optional.
        ''' </summary>
        Private statusField As ETicketStatus
        
        Private webLinkField As String
        
        Private canceledField As Boolean
        
        Private canceledFieldSpecified As Boolean
        
        Public Property Status() As ETicketStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property WebLink() As String
            Get
                Return Me.webLinkField
            End Get
            Set
                Me.webLinkField = value
            End Set
        End Property
        
        Public Property Canceled() As Boolean
            Get
                Return Me.canceledField
            End Get
            Set
                Me.canceledField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lets a result say nothing about cancellation instead of asserting False. Example:
        ''' Canceled False with this flag True writes a Canceled element containing false, while
        ''' with the flag False no Canceled element appears.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CanceledSpecified() As Boolean
            Get
                Return Me.canceledFieldSpecified
            End Get
            Set
                Me.canceledFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BarcodeIdentification
        Inherits ETicketAbleIdentification
        
        ''' <summary>
        ''' Adds an identifier string and a symbology to the inherited ETicketData. The string is
        ''' omitted while Nothing.
        ''' </summary>
        Private identificatorField As String
        
        ''' <summary>
        ''' No Specified flag, so Symbology is always written, with the enum's zero value unless
        ''' assigned.
        ''' </summary>
        Private symbologyField As BarcodeSymbologyEnum
        
        Public Property Identificator() As String
            Get
                Return Me.identificatorField
            End Get
            Set
                Me.identificatorField = value
            End Set
        End Property
        
        Public Property Symbology() As BarcodeSymbologyEnum
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class GenericIdentification
        Inherits ETicketAbleIdentification
        
        ''' <summary>
        ''' All six members are strings, each omitted while Nothing, so an empty instance serializes
        ''' to the element with at most its inherited ETicketData.
        ''' SupportedGenericIdentificationType carries Type and SubType strings of the same names,
        ''' but no code here links an instance of this class to one of those entries.
        ''' </summary>
        Private identificatorField As String
        
        Private typeField As String
        
        Private subTypeField As String
        
        Private infoField1Field As String
        
        Private infoField2Field As String
        
        Private externalIdField As String
        
        Public Property Identificator() As String
            Get
                Return Me.identificatorField
            End Get
            Set
                Me.identificatorField = value
            End Set
        End Property
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        Public Property InfoField1() As String
            Get
                Return Me.infoField1Field
            End Get
            Set
                Me.infoField1Field = value
            End Set
        End Property
        
        Public Property InfoField2() As String
            Get
                Return Me.infoField2Field
            End Get
            Set
                Me.infoField2Field = value
            End Set
        End Property
        
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                Me.externalIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class DataCarrierDescriptor
        Inherits ETicketAbleIdentification
        
        ''' <summary>
        ''' Identifies a data carrier by chip id and serial number, plus a Short value. The two
        ''' strings are omitted while Nothing.
        ''' </summary>
        Private chipIdField As String
        
        Private serialNumberField As String
        
        ''' <summary>
        ''' No Specified flag, so LuhnNumber is always written, 0 when never set. Short limits it to
        ''' the range -32768 to 32767; a larger value fails at the assignment or the XML read rather
        ''' than wrapping.
        ''' </summary>
        Private luhnNumberField As Short
        
        Public Property ChipId() As String
            Get
                Return Me.chipIdField
            End Get
            Set
                Me.chipIdField = value
            End Set
        End Property
        
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        Public Property LuhnNumber() As Short
            Get
                Return Me.luhnNumberField
            End Get
            Set
                Me.luhnNumberField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class IdentificationType
        
        ''' <summary>
        ''' Shared common-data type referenced by
        ''' ProductSearchAndPriceCalculationCriteria.IdentificationType. Both members are reference
        ''' types and are omitted while Nothing.
        ''' </summary>
        Private nameField As String
        
        Private descriptionField() As LocalizedText
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no element name given, each entry is written as a LocalizedText child inside a
        ''' Description wrapper. Nothing entries are skipped because IsNullable is false.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class SupportedGenericIdentificationType
        
        ''' <summary>
        ''' Holds one Type and SubType pair along with optional flags and length figures. Everything
        ''' except the two strings and InternalName is optional through its own Specified flag.
        ''' </summary>
        Private typeField As String
        
        Private subTypeField As String
        
        ''' <summary>
        ''' Written only while callPermissionPluginFieldSpecified is True, so a reader can tell an
        ''' absent flag from an explicit False.
        ''' </summary>
        Private callPermissionPluginField As Boolean
        
        Private callPermissionPluginFieldSpecified As Boolean
        
        Private internalNameField As String
        
        ''' <summary>
        ''' Length, MinLength and MaxLength are stored independently, each with its own flag; no
        ''' accessor relates them to one another. Example: MinLength 4 and MaxLength 10 with only
        ''' their two flags set writes those two elements and no Length. Being signed Integers,
        ''' unlike the ULong counters elsewhere, they can also hold negative values.
        ''' </summary>
        Private lengthField As Integer
        
        Private lengthFieldSpecified As Boolean
        
        Private minLengthField As Integer
        
        Private minLengthFieldSpecified As Boolean
        
        Private maxLengthField As Integer
        
        Private maxLengthFieldSpecified As Boolean
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        Public Property CallPermissionPlugin() As Boolean
            Get
                Return Me.callPermissionPluginField
            End Get
            Set
                Me.callPermissionPluginField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CallPermissionPluginSpecified() As Boolean
            Get
                Return Me.callPermissionPluginFieldSpecified
            End Get
            Set
                Me.callPermissionPluginFieldSpecified = value
            End Set
        End Property
        
        Public Property InternalName() As String
            Get
                Return Me.internalNameField
            End Get
            Set
                Me.internalNameField = value
            End Set
        End Property
        
        Public Property Length() As Integer
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True together with Length for that value to be sent; a deserialized object
        ''' has it True only if the Length element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LengthSpecified() As Boolean
            Get
                Return Me.lengthFieldSpecified
            End Get
            Set
                Me.lengthFieldSpecified = value
            End Set
        End Property
        
        Public Property MinLength() As Integer
            Get
                Return Me.minLengthField
            End Get
            Set
                Me.minLengthField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinLengthSpecified() As Boolean
            Get
                Return Me.minLengthFieldSpecified
            End Get
            Set
                Me.minLengthFieldSpecified = value
            End Set
        End Property
        
        Public Property MaxLength() As Integer
            Get
                Return Me.maxLengthField
            End Get
            Set
                Me.maxLengthField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxLengthSpecified() As Boolean
            Get
                Return Me.maxLengthFieldSpecified
            End Get
            Set
                Me.maxLengthFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class AccessLocationItem
        
        ''' <summary>
        ''' Entry of ContractorSystemOnlineStatus.AccessLocationsOnlineStatus. The XML element is
        ''' named exactly after the property AccessLoccationId, so renaming the property would
        ''' change the element name that readers expect. It is omitted while Nothing.
        ''' </summary>
        Private accessLoccationIdField As String
        
        ''' <summary>
        ''' No Specified flag, so SystemOnlineFlag is always written, False unless assigned.
        ''' </summary>
        Private systemOnlineFlagField As Boolean
        
        Public Property AccessLoccationId() As String
            Get
                Return Me.accessLoccationIdField
            End Get
            Set
                Me.accessLoccationIdField = value
            End Set
        End Property
        
        Public Property SystemOnlineFlag() As Boolean
            Get
                Return Me.systemOnlineFlagField
            End Get
            Set
                Me.systemOnlineFlagField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class ContractorSystemOnlineStatus
        
        ''' <summary>
        ''' Always written, so a status object built without setting it reports False.
        ''' </summary>
        Private contractorSystemOnlineFlagField As Boolean
        
        Private accessLocationsOnlineStatusField() As AccessLocationItem
        
        Public Property ContractorSystemOnlineFlag() As Boolean
            Get
                Return Me.contractorSystemOnlineFlagField
            End Get
            Set
                Me.contractorSystemOnlineFlagField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an AccessLocationsOnlineStatus wrapper with one AccessLocationItem child per
        ''' entry, the item name being taken from the type because none is given. Nothing entries
        ''' are skipped, and a Nothing array omits the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property AccessLocationsOnlineStatus() As AccessLocationItem()
            Get
                Return Me.accessLocationsOnlineStatusField
            End Get
            Set
                Me.accessLocationsOnlineStatusField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class CalculatedProductPrice
        
        ''' <summary>
        ''' Price result for one product. Every member apart from successField is a reference type
        ''' and is omitted while Nothing, so a failed calculation can carry just ProductId, Success
        ''' and PriceCalculationErrorMessage. No accessor ties Success to whether the message or the
        ''' prices are filled in.
        ''' </summary>
        Private productIdField As String
        
        Private basePriceField As Price
        
        Private bestPriceField As Price
        
        Private bestPriceRuleField As Rule
        
        ''' <summary>
        ''' Written as a CalculatedOffers wrapper whose children are named CalculatedOffer after the
        ''' item type; Nothing entries are left out because of IsNullable false.
        ''' </summary>
        Private calculatedOffersField() As CalculatedOffer
        
        ''' <summary>
        ''' Uses the same Value type that ProductSearchAndPriceCalculationCriteria.Item accepts for
        ''' its Value choice.
        ''' </summary>
        Private calculatedDurationField As Value
        
        ''' <summary>
        ''' No Specified flag, so Success always appears in the XML and is False on an object that
        ''' was never assigned.
        ''' </summary>
        Private successField As Boolean
        
        Private priceCalculationErrorMessageField As String
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property BasePrice() As Price
            Get
                Return Me.basePriceField
            End Get
            Set
                Me.basePriceField = value
            End Set
        End Property
        
        Public Property BestPrice() As Price
            Get
                Return Me.bestPriceField
            End Get
            Set
                Me.bestPriceField = value
            End Set
        End Property
        
        Public Property BestPriceRule() As Rule
            Get
                Return Me.bestPriceRuleField
            End Get
            Set
                Me.bestPriceRuleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CalculatedOffers() As CalculatedOffer()
            Get
                Return Me.calculatedOffersField
            End Get
            Set
                Me.calculatedOffersField = value
            End Set
        End Property
        
        Public Property CalculatedDuration() As Value
            Get
                Return Me.calculatedDurationField
            End Get
            Set
                Me.calculatedDurationField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        Public Property PriceCalculationErrorMessage() As String
            Get
                Return Me.priceCalculationErrorMessageField
            End Get
            Set
                Me.priceCalculationErrorMessageField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class PagingResult
        
        ''' <summary>
        ''' Paging details returned with a result. TotalRows is always written, while BlockSize and
        ''' FirstRow appear only with their flags set. Example: TotalRows 95 with only
        ''' BlockSizeSpecified True writes TotalRows and BlockSize but no FirstRow, and a reader
        ''' then finds FirstRowSpecified False.
        ''' </summary>
        Private totalRowsField As Integer
        
        Private blockSizeField As Integer
        
        Private blockSizeFieldSpecified As Boolean
        
        Private firstRowField As Integer
        
        Private firstRowFieldSpecified As Boolean
        
        Public Property TotalRows() As Integer
            Get
                Return Me.totalRowsField
            End Get
            Set
                Me.totalRowsField = value
            End Set
        End Property
        
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set
                Me.blockSizeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockSizeSpecified() As Boolean
            Get
                Return Me.blockSizeFieldSpecified
            End Get
            Set
                Me.blockSizeFieldSpecified = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set
                Me.firstRowField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FirstRowSpecified() As Boolean
            Get
                Return Me.firstRowFieldSpecified
            End Get
            Set
                Me.firstRowFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class PagingRequest
        
        ''' <summary>
        ''' Neither member has a Specified flag, so both BlockSize and FirstRow are always written.
        ''' A new PagingRequest therefore sends 0 for each unless they are assigned.
        ''' </summary>
        Private blockSizeField As Integer
        
        Private firstRowField As Integer
        
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set
                Me.blockSizeField = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set
                Me.firstRowField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class ProductSearchCriteria
        
        ''' <summary>
        ''' Search-only criteria. It shares the filter fields of
        ''' ProductSearchAndPriceCalculationCriteria but omits its order context, and adds paging
        ''' and a special-use-case switch. Strings, arrays, the time range and the paging request
        ''' are omitted while Nothing.
        ''' </summary>
        Private catalogIdField As String
        
        Private ticketMediaTypeField As TicketMediaTypeEnum
        
        Private ticketMediaTypeFieldSpecified As Boolean
        
        Private consumerCategoryIdField As String
        
        Private productCategoryIdField As String
        
        Private validityCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        Private issueValidityTimeRangeField As TimePeriodSearchCriteria
        
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Makes CurrencyCode optional in this class. The same property on
        ''' ProductSearchAndPriceCalculationCriteria has no such flag and is always sent.
        ''' </summary>
        Private currencyCodeFieldSpecified As Boolean
        
        Private attributesField() As Attribute
        
        Private natureField As ProductNatureEnum
        
        Private natureFieldSpecified As Boolean
        
        Private validationCodeField() As String
        
        Private productTypeField As ProductTypeEnum
        
        Private productTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Optional Boolean: without includeSpecialUseCaseProductsFieldSpecified set True, no
        ''' IncludeSpecialUseCaseProducts element is written, whatever the value.
        ''' </summary>
        Private includeSpecialUseCaseProductsField As Boolean
        
        Private includeSpecialUseCaseProductsFieldSpecified As Boolean
        
        ''' <summary>
        ''' Omitted while Nothing. Once assigned, its BlockSize and FirstRow are both written,
        ''' including zeros, because PagingRequest has no Specified flags.
        ''' </summary>
        Private pagingRequestField As PagingRequest
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        Public Property TicketMediaType() As TicketMediaTypeEnum
            Get
                Return Me.ticketMediaTypeField
            End Get
            Set
                Me.ticketMediaTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketMediaTypeSpecified() As Boolean
            Get
                Return Me.ticketMediaTypeFieldSpecified
            End Get
            Set
                Me.ticketMediaTypeFieldSpecified = value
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
        
        Public Property ProductCategoryId() As String
            Get
                Return Me.productCategoryIdField
            End Get
            Set
                Me.productCategoryIdField = value
            End Set
        End Property
        
        Public Property ValidityCategoryId() As String
            Get
                Return Me.validityCategoryIdField
            End Get
            Set
                Me.validityCategoryIdField = value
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
        
        Public Property IssueValidityTimeRange() As TimePeriodSearchCriteria
            Get
                Return Me.issueValidityTimeRangeField
            End Get
            Set
                Me.issueValidityTimeRangeField = value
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CurrencyCodeSpecified() As Boolean
            Get
                Return Me.currencyCodeFieldSpecified
            End Get
            Set
                Me.currencyCodeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same layout as Attributes on ProductSearchAndPriceCalculationCriteria: an Attributes
        ''' wrapper with lowercase attribute children, skipping Nothing entries.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("attribute", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        Public Property Nature() As ProductNatureEnum
            Get
                Return Me.natureField
            End Get
            Set
                Me.natureField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NatureSpecified() As Boolean
            Get
                Return Me.natureFieldSpecified
            End Get
            Set
                Me.natureFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened in the same way as the other ValidationCode property, as repeated
        ''' ValidationCode siblings with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ValidationCode")>  _
        Public Property ValidationCode() As String()
            Get
                Return Me.validationCodeField
            End Get
            Set
                Me.validationCodeField = value
            End Set
        End Property
        
        Public Property ProductType() As ProductTypeEnum
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProductTypeSpecified() As Boolean
            Get
                Return Me.productTypeFieldSpecified
            End Get
            Set
                Me.productTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludeSpecialUseCaseProducts() As Boolean
            Get
                Return Me.includeSpecialUseCaseProductsField
            End Get
            Set
                Me.includeSpecialUseCaseProductsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeSpecialUseCaseProductsSpecified() As Boolean
            Get
                Return Me.includeSpecialUseCaseProductsFieldSpecified
            End Get
            Set
                Me.includeSpecialUseCaseProductsFieldSpecified = value
            End Set
        End Property
        
        Public Property PagingRequest() As PagingRequest
            Get
                Return Me.pagingRequestField
            End Get
            Set
                Me.pagingRequestField = value
            End Set
        End Property
    End Class
    
End Namespace
