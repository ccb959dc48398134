' Defines the request and response message shapes for an inventory catalog XML web service, mapped
' to XML through System.Xml.Serialization attributes. Each request carries a catalog id and an
' optional boolean flag, and each response wraps one array of catalog items. The boolean flags use
' the serializer's paired Specified convention: the flag is written only when its companion
' Specified property is True. Every array property serializes as a wrapper element whose child
' items sit in a separate data namespace and exclude null entries. Accessors hold no logic and
' return the stored field directly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    ''' <summary>
    ''' AnonymousType:=true maps this class to an inline type declared inside an element rather than
    ''' a named schema type, so the class name never appears as a type name in the XML. If the
    ''' serializer reports a type mismatch after a schema change, check this setting. Serializable
    ''' also lets the class take part in runtime serialization, and DebuggerStepThrough makes the
    ''' debugger skip these trivial accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetCatalogRequest
        
        ''' <summary>
        ''' String reference with no default, so it stays Nothing until set. The serializer omits an
        ''' element for a Nothing string, so a request built without a catalog id goes out without
        ''' that element.
        ''' </summary>
        Private catalogIdField As String
        
        ''' <summary>
        ''' Holds the flag's value only. On its own it never decides whether the flag reaches the
        ''' wire, because the serializer consults the companion Specified field for that.
        ''' </summary>
        Private includeSpecialUseCaseField As Boolean
        
        ''' <summary>
        ''' Controls whether the flag is emitted. The serializer recognizes the
        ''' "&lt;name&gt;Specified" naming pattern: when this is False the element is left out
        ''' entirely, and when reading, the serializer sets it to True only if the element was
        ''' present.
        ''' </summary>
        Private includeSpecialUseCaseFieldSpecified As Boolean
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this to True without also setting IncludeSpecialUseCaseSpecified to True sends
        ''' nothing. When reading, False here with Specified False means the element was absent, not
        ''' that False was sent.
        ''' </summary>
        Public Property IncludeSpecialUseCase() As Boolean
            Get
                Return Me.includeSpecialUseCaseField
            End Get
            Set
                Me.includeSpecialUseCaseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this bookkeeping flag out of the XML itself. Without it, the property
        ''' would be serialized as its own element and the omission mechanism would be lost.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeSpecialUseCaseSpecified() As Boolean
            Get
                Return Me.includeSpecialUseCaseFieldSpecified
            End Get
            Set
                Me.includeSpecialUseCaseFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetCatalogInfosResponse
        
        ''' <summary>
        ''' Array reference, Nothing by default. A Nothing array omits the wrapper element, while an
        ''' empty array produces an empty wrapper, so callers reading a response should handle both
        ''' Nothing and zero-length results.
        ''' </summary>
        Private catalogInfosField() As CatalogInfo
        
        ''' <summary>
        ''' XmlArrayItem places each child element in the catalog-data namespace, not this message's
        ''' namespace, so renaming or moving that namespace breaks item matching. IsNullable:=false
        ''' means null entries in the array are skipped rather than written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property CatalogInfos() As CatalogInfo()
            Get
                Return Me.catalogInfosField
            End Get
            Set
                Me.catalogInfosField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetProductsResponse
        
        ''' <summary>
        ''' Holds one page of products, with the paging details kept separately in
        ''' pagingResultField.
        ''' </summary>
        Private productsField() As Product
        
        ''' <summary>
        ''' Single object, not an array. When it is Nothing the element is omitted, so callers
        ''' should not assume paging information always comes back with the products.
        ''' </summary>
        Private pagingResultField As PagingResult
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property Products() As Product()
            Get
                ' The getter hands back the same array instance that is stored, so changes a
                ' caller makes to its elements are visible through this response object.
                Return Me.productsField
            End Get
            Set
                Me.productsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an ordinary child element in this message's namespace, unlike the product
        ''' items, which carry the catalog-data namespace.
        ''' </summary>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetPrintMasksResponse
        
        ''' <summary>
        ''' Same wrapper-array pattern as CatalogInfos, so the same Nothing-versus-empty distinction
        ''' applies when reading.
        ''' </summary>
        Private printMasksField() As PrintMask
        
        ''' <summary>
        ''' Print mask items share the catalog-data namespace used for products, catalog infos and
        ''' ticket media.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property PrintMasks() As PrintMask()
            Get
                Return Me.printMasksField
            End Get
            Set
                Me.printMasksField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetTicketMediasResponse
        
        Private ticketMediasField() As TicketMedia
        
        ''' <summary>
        ''' Ticket media items are written in the catalog-data namespace, with null entries left
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property TicketMedias() As TicketMedia()
            Get
                Return Me.ticketMediasField
            End Get
            Set
                Me.ticketMediasField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetAttributeTypesResponse
        
        ''' <summary>
        ''' Array whose entries come from a different item namespace than the product-related
        ''' responses above.
        ''' </summary>
        Private attributeTypesField() As AttributeType
        
        ''' <summary>
        ''' Attribute types use the common catalog-data namespace, which is also used for time
        ''' periods and categories. This differs from the namespace of the product-related items, so
        ''' the two must not be swapped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property AttributeTypes() As AttributeType()
            Get
                Return Me.attributeTypesField
            End Get
            Set
                Me.attributeTypesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetTimePeriodsResponse
        
        Private timePeriodsField() As TimePeriod
        
        ''' <summary>
        ''' Time period items are in the common catalog-data namespace, and null entries are not
        ''' emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property TimePeriods() As TimePeriod()
            Get
                Return Me.timePeriodsField
            End Get
            Set
                Me.timePeriodsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetConsumerCategoriesRequest
        
        ''' <summary>
        ''' Mirrors GetCatalogRequest's catalog id. A Nothing value omits the element.
        ''' </summary>
        Private catalogIdField As String
        
        ''' <summary>
        ''' The category requests name this flag IncludeSpecialUseCaseCategories, not
        ''' IncludeSpecialUseCase, so the XML element name differs from the one in the catalog
        ''' request.
        ''' </summary>
        Private includeSpecialUseCaseCategoriesField As Boolean
        
        ''' <summary>
        ''' Paired with the flag above by naming convention. The serializer finds it through the
        ''' exact name "IncludeSpecialUseCaseCategoriesSpecified", so renaming either member breaks
        ''' the pairing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Excluded from the XML, and must be set to True for a True or False flag value to be
        ''' sent.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetConsumerCategoriesResponse
        
        ''' <summary>
        ''' Holds Category items. The product-categories response uses the same element type, so
        ''' code handling categories can treat both responses alike.
        ''' </summary>
        Private consumerCategoriesField() As Category
        
        ''' <summary>
        ''' Category items sit in the common catalog-data namespace, and null entries are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ConsumerCategories() As Category()
            Get
                Return Me.consumerCategoriesField
            End Get
            Set
                Me.consumerCategoriesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetProductCategoriesRequest
        
        ''' <summary>
        ''' Same layout as the consumer-categories request: a catalog id plus an optional flag.
        ''' </summary>
        Private catalogIdField As String
        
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
        
        ''' <summary>
        ''' Sent only when IncludeSpecialUseCaseCategoriesSpecified is True. Otherwise this value is
        ''' ignored on output.
        ''' </summary>
        Public Property IncludeSpecialUseCaseCategories() As Boolean
            Get
                Return Me.includeSpecialUseCaseCategoriesField
            End Get
            Set
                Me.includeSpecialUseCaseCategoriesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this out of the XML, and the serializer sets it to True on read only if
        ''' the flag element appeared.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetProductCategoriesResponse
        
        ''' <summary>
        ''' Shares the Category element type with ConsumerCategories, but it is a separate wrapper
        ''' element named ProductCategories.
        ''' </summary>
        Private productCategoriesField() As Category
        
        ''' <summary>
        ''' Items are in the common catalog-data namespace, and IsNullable:=false drops null entries
        ''' instead of writing nil markers.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ProductCategories() As Category()
            Get
                Return Me.productCategoriesField
            End Get
            Set
                Me.productCategoriesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetValidityCategoriesRequest
        
        ''' <summary>
        ''' A Nothing catalog id omits the element, as in the other requests.
        ''' </summary>
        Private catalogIdField As String
        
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
        
        ''' <summary>
        ''' Assigning this alone has no effect on the outgoing XML. The matching Specified property
        ''' must also be True.
        ''' </summary>
        Public Property IncludeSpecialUseCaseCategories() As Boolean
            Get
                Return Me.includeSpecialUseCaseCategoriesField
            End Get
            Set
                Me.includeSpecialUseCaseCategoriesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not serialized. It records presence: True after reading means the element existed, even
        ''' if its value was False.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetValidityCategoriesResponse
        
        ''' <summary>
        ''' Holds ValidityCategory items rather than Category, unlike the other two category
        ''' responses.
        ''' </summary>
        Private validityCategoriesField() As ValidityCategory
        
        ''' <summary>
        ''' Validity category items are in the common catalog-data namespace. A Nothing array omits
        ''' the wrapper element, while an empty array produces an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ValidityCategories() As ValidityCategory()
            Get
                Return Me.validityCategoriesField
            End Get
            Set
                Me.validityCategoriesField = value
            End Set
        End Property
    End Class
    
End Namespace
