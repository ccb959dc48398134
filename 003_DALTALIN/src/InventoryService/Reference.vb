' Defines the data types exchanged with an inventory SOAP web service, shaped for
' System.Xml.Serialization so that each object maps to one XML element and back.
' AuthenticationHeader travels in the SOAP header as a SoapHeader and carries the caller's
' identity plus a SalesContext. The remaining classes make up request and response bodies. A
' pricing rule combines a condition tree of Term subclasses with a PriceCalculationParam subclass,
' and the serializer resolves these abstract members through the XmlInclude lists on the base
' types. Optional value-type members are paired with a Specified flag: the serializer checks the
' flag before writing and sets it after reading, so callers must set both.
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
    ''' XmlRoot supplies the element name and namespace used when this object is written on its own,
    ''' as a SOAP header is. IsNullable false keeps the serializer from emitting an xsi:nil element
    ''' for it. Serializable permits runtime serialization of the object graph, and
    ''' DebuggerStepThrough makes the debugger step over these plain accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IsNullable:=false)>  _
    Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' The backing fields hold exactly what the caller assigns. No accessor trims, validates or
        ''' copies, so a string left as Nothing is simply omitted from the written header.
        ''' </summary>
        Private clientNameField As String
        
        ''' <summary>
        ''' Kept separate from ClientName. When set, both are written as sibling elements, and
        ''' nothing in this class relates one to the other.
        ''' </summary>
        Private workingClientNameField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' Stored and serialized exactly as given, in the same header as UserName. The accessors
        ''' apply no transformation of any kind.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' A nested object rather than text. When it is not Nothing, it is written as a child
        ''' element whose content follows SalesContext's own choice rules.
        ''' </summary>
        Private salesContextField As SalesContext
        
        ''' <summary>
        ''' A plain string passed through unchanged. Nothing here creates or checks it, so any
        ''' identifier scheme is left to the caller.
        ''' </summary>
        Private correlationIdField As String
        
        '''<remarks/>
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                ' Each setter stores the value without checks, so assigning Nothing removes that
                ' element from the next serialized header.
                Me.clientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkingClientName() As String
            Get
                Return Me.workingClientNameField
            End Get
            Set
                Me.workingClientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesContext() As SalesContext
            Get
                Return Me.salesContextField
            End Get
            Set
                Me.salesContextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CorrelationId() As String
            Get
                Return Me.correlationIdField
            End Get
            Set
                Me.correlationIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader")>  _
    Public Class SalesContext
        
        ''' <summary>
        ''' Holds the text of whichever point-of-sale element is chosen. The element's name is not
        ''' stored here but in itemElementNameField.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' Must name one of the elements listed on Item. A new instance starts at the enum's
        ''' default value, so set this every time Item is set, or the text is written under the
        ''' wrong element.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        Private item1Field As String
        
        Private item1ElementNameField As Item1ChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PointOfSaleId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PointOfSaleName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                ' XmlChoiceIdentifier ties this property to ItemElementName. On write, the enum
                ' value decides whether the element is named PointOfSaleId or PointOfSaleName. On
                ' read, whichever of the two is present fills Item and sets ItemElementName to
                ' match. For example, Item = "42" with the PointOfSaleId choice yields a
                ' PointOfSaleId element with the text 42, and a Nothing Item writes neither
                ' element.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                ' XmlIgnore keeps this selector out of the XML. It exists only to steer the choice
                ' made for Item, and the serializer refills it from the element name on read.
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("SalesChannelName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("Item1ElementName")>  _
        Public Property Item1() As String
            Get
                ' A second choice that is independent of the first: the enum in Item1ElementName
                ' picks SalesChannelId or SalesChannelName. A context can therefore carry one
                ' point-of-sale element and one sales-channel element at the same time.
                Return Me.item1Field
            End Get
            Set
                Me.item1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Item1ElementName() As Item1ChoiceType
            Get
                ' The same rule applies as for ItemElementName: set this alongside Item1, because
                ' the default enum value is otherwise used to pick the element name.
                Return Me.item1ElementNameField
            End Get
            Set
                Me.item1ElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class SimpleProductIdentifier
        
        ''' <summary>
        ''' The three identifier parts are independent strings. A Nothing value is omitted from the
        ''' XML, so a partial identifier is sent as only the elements that were set.
        ''' </summary>
        Private productIdField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorydata")>  _
    Public Class TicketMediaProductAssignment
        
        ''' <summary>
        ''' Links one ticket media id string to one product identifier. Nothing here checks that
        ''' either part is present.
        ''' </summary>
        Private ticketMediaIdField As String
        
        ''' <summary>
        ''' Uses SimpleProductIdentifier, which has only ProductId, ConsumerCategoryId and
        ''' PriceCategoryId. It does not use ProductIdentifier, which adds ContractorId and
        ''' SortOrder.
        ''' </summary>
        Private productIdentifierField As SimpleProductIdentifier
        
        '''<remarks/>
        Public Property TicketMediaId() As String
            Get
                Return Me.ticketMediaIdField
            End Get
            Set
                Me.ticketMediaIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductIdentifier() As SimpleProductIdentifier
            Get
                Return Me.productIdentifierField
            End Get
            Set
                Me.productIdentifierField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChangePriceCalculation)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FixPriceCalculation))>  _
    Public MustInherit Class PriceCalculationParam
        
        ''' <summary>
        ''' Shared by both derived kinds. Because the class is MustInherit, only
        ''' ChangePriceCalculation or FixPriceCalculation instances can exist. The XmlInclude list
        ''' lets the serializer write and resolve the concrete type through xsi:type wherever a
        ''' member is declared as PriceCalculationParam.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class ChangePriceCalculation
        Inherits PriceCalculationParam
        
        ''' <summary>
        ''' Written only when PercentalChangeSpecified is True. For example, PercentalChange = 10
        ''' with the flag left False produces no element at all.
        ''' </summary>
        Private percentalChangeField As Double
        
        ''' <summary>
        ''' On read, the serializer sets this to True when the element was present. That lets a
        ''' caller tell an absent value from a real 0.
        ''' </summary>
        Private percentalChangeFieldSpecified As Boolean
        
        ''' <summary>
        ''' XmlElement on an array writes each Money as a repeated FixPrices element with no
        ''' wrapper, in array order. Nothing or an empty array writes no FixPrices element.
        ''' </summary>
        Private fixPricesField() As Money
        
        '''<remarks/>
        Public Property PercentalChange() As Double
            Get
                Return Me.percentalChangeField
            End Get
            Set
                Me.percentalChangeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentalChangeSpecified() As Boolean
            Get
                Return Me.percentalChangeFieldSpecified
            End Get
            Set
                Me.percentalChangeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("FixPrices")>  _
        Public Property FixPrices() As Money()
            Get
                ' Returns the stored array itself, not a copy, so changing its elements after
                ' assignment changes what will be serialized.
                Return Me.fixPricesField
            End Get
            Set
                Me.fixPricesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class Money
        
        ''' <summary>
        ''' Decimal keeps exact base-ten amounts, such as 12.50, without binary rounding. There is
        ''' no Specified flag, so an amount that was never set is always written as 0.
        ''' </summary>
        Private amountField As Decimal
        
        ''' <summary>
        ''' Always written as well. An instance whose currency was never assigned carries the enum's
        ''' default value rather than producing an empty element.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class FixPriceCalculation
        Inherits PriceCalculationParam
        
        ''' <summary>
        ''' Uses the same repeated FixPrices layout as ChangePriceCalculation but has no
        ''' PercentalChange member. A reader therefore tells the two apart only by the xsi:type
        ''' written for the concrete class.
        ''' </summary>
        Private fixPricesField() As Money
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("FixPrices")>  _
        Public Property FixPrices() As Money()
            Get
                Return Me.fixPricesField
            End Get
            Set
                Me.fixPricesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTerm)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInput)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermEnumInput)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputDate)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermDynamic)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LogicalTerm))>  _
    Public MustInherit Class Term
        
        ''' <summary>
        ''' Every node in a condition tree inherits this Id. Term is MustInherit, and its XmlInclude
        ''' list names every descendant, including the abstract RelationalTerm. As a result, any
        ''' member typed as Term can hold and round-trip any concrete subclass through xsi:type.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInput)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermEnumInput)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputDate)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermDynamic))>  _
    Public MustInherit Class RelationalTerm
        Inherits Term
        
        ''' <summary>
        ''' RelationalTerm is MustInherit. Type, Operator and ValueString are common to every
        ''' relational subclass, whether it is an input term or a dynamic term.
        ''' </summary>
        Private typeField As RelationalTermTypeEnum
        
        ''' <summary>
        ''' The property name is bracketed because Operator is a Visual Basic keyword. The XML
        ''' element is still named Operator.
        ''' </summary>
        Private operatorField As RelationalOperatorEnum
        
        ''' <summary>
        ''' A string rather than a typed value. Numbers or dates placed here must be formatted and
        ''' parsed by the caller, because the serializer treats the value as text only.
        ''' </summary>
        Private valueStringField As String
        
        '''<remarks/>
        Public Property Type() As RelationalTermTypeEnum
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Operator]() As RelationalOperatorEnum
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValueString() As String
            Get
                Return Me.valueStringField
            End Get
            Set
                Me.valueStringField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermEnumInput)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelationalTermInputDate))>  _
    Public Class RelationalTermInput
        Inherits RelationalTerm
        
        ''' <summary>
        ''' RelationalTermInput is both concrete and a base class. Its XmlInclude list covers the
        ''' three subclasses that add ObjectClass, EnumClass or DateType. RootAlias has no Specified
        ''' flag and is always written.
        ''' </summary>
        Private rootAliasField As RootAliasEnum
        
        ''' <summary>
        ''' Written as repeated PathAlias elements without a wrapper. The order of the array is the
        ''' order in the XML, so build the path in the sequence it should be read.
        ''' </summary>
        Private pathAliasField() As PathAliasEnum
        
        '''<remarks/>
        Public Property RootAlias() As RootAliasEnum
            Get
                Return Me.rootAliasField
            End Get
            Set
                Me.rootAliasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PathAlias")>  _
        Public Property PathAlias() As PathAliasEnum()
            Get
                Return Me.pathAliasField
            End Get
            Set
                Me.pathAliasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class RelationalTermInputObject
        Inherits RelationalTermInput
        
        ''' <summary>
        ''' Adds one enum member to the input term. It is always written, including when it still
        ''' holds the enum's default value.
        ''' </summary>
        Private objectClassField As RelationalTermObjectClassEnum
        
        '''<remarks/>
        Public Property ObjectClass() As RelationalTermObjectClassEnum
            Get
                Return Me.objectClassField
            End Get
            Set
                Me.objectClassField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class RelationalTermEnumInput
        Inherits RelationalTermInput
        
        ''' <summary>
        ''' Like ObjectClass in the sibling class, EnumClass has no Specified flag. An unassigned
        ''' value is sent as the enum's default rather than being omitted.
        ''' </summary>
        Private enumClassField As RelationalTermEnumClassEnum
        
        '''<remarks/>
        Public Property EnumClass() As RelationalTermEnumClassEnum
            Get
                Return Me.enumClassField
            End Get
            Set
                Me.enumClassField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class RelationalTermInputDate
        Inherits RelationalTermInput
        
        ''' <summary>
        ''' DateType is likewise always serialized. Only the concrete subclass, chosen through
        ''' xsi:type, decides whether a reader sees DateType, EnumClass or ObjectClass.
        ''' </summary>
        Private dateTypeField As RelationalTermDateTypeEnum
        
        '''<remarks/>
        Public Property DateType() As RelationalTermDateTypeEnum
            Get
                Return Me.dateTypeField
            End Get
            Set
                Me.dateTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class RelationalTermDynamic
        Inherits RelationalTerm
        
        ''' <summary>
        ''' This class derives directly from RelationalTerm, not from RelationalTermInput, so it has
        ''' no RootAlias or PathAlias. It carries a Parameter string instead, which is omitted when
        ''' Nothing.
        ''' </summary>
        Private parameterField As String
        
        '''<remarks/>
        Public Property Parameter() As String
            Get
                Return Me.parameterField
            End Get
            Set
                Me.parameterField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class LogicalTerm
        Inherits Term
        
        ''' <summary>
        ''' Children are typed as the abstract Term, so a LogicalTerm can nest relational terms and
        ''' further LogicalTerm nodes to any depth. Each child is written as a Childs element whose
        ''' xsi:type names its class. For example, a root LogicalTerm might hold one relational term
        ''' and a second LogicalTerm, which in turn holds two relational terms.
        ''' </summary>
        Private childsField() As Term
        
        ''' <summary>
        ''' This is a LogicalOperatorEnum and is unrelated to RelationalTerm's Operator. The two
        ''' never meet on one object, because LogicalTerm derives from Term and not from
        ''' RelationalTerm.
        ''' </summary>
        Private operatorField As LogicalOperatorEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Childs")>  _
        Public Property Childs() As Term()
            Get
                ' Serialization walks this tree recursively, so a node placed among its own
                ' descendants cannot be written.
                Return Me.childsField
            End Get
            Set
                Me.childsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Operator]() As LogicalOperatorEnum
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DynamicPricingRule
        
        ''' <summary>
        ''' Combines an id and name, localized descriptions, an active flag, an optional validity
        ''' window, a condition tree and a price calculation. The class only carries this data and
        ''' evaluates none of it.
        ''' </summary>
        Private idField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' XmlArrayItem makes Description a wrapper element whose LocalizedText items belong to the
        ''' common data namespace. Because IsNullable is false, a Nothing entry in the array is not
        ''' written as an xsi:nil item.
        ''' </summary>
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' A Boolean with no Specified flag, so it is always written. A rule built without setting
        ''' it is sent as False.
        ''' </summary>
        Private activeField As Boolean
        
        ''' <summary>
        ''' Both bounds are optional. Each DateTime is written only when its Specified flag is True,
        ''' so an open start or end is expressed by leaving the flag False, not by sending
        ''' DateTime.MinValue.
        ''' </summary>
        Private validFromField As DateTime
        
        Private validFromFieldSpecified As Boolean
        
        ''' <summary>
        ''' For example, with ValidFromSpecified True and ValidToSpecified False, only ValidFrom
        ''' appears in the XML, giving a window with a start and no end.
        ''' </summary>
        Private validToField As DateTime
        
        Private validToFieldSpecified As Boolean
        
        ''' <summary>
        ''' Declared as the abstract Term, so it can hold any relational or logical term. The
        ''' serializer relies on Term's XmlInclude list to emit and resolve the concrete type.
        ''' </summary>
        Private conditionField As Term
        
        ''' <summary>
        ''' Also abstract, so only a ChangePriceCalculation or a FixPriceCalculation can be
        ''' assigned. Which one is created on read is decided by the xsi:type attribute in the XML.
        ''' </summary>
        Private priceCalculationField As PriceCalculationParam
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidFrom() As DateTime
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidFromSpecified() As Boolean
            Get
                Return Me.validFromFieldSpecified
            End Get
            Set
                Me.validFromFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidTo() As DateTime
            Get
                Return Me.validToField
            End Get
            Set
                Me.validToField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidToSpecified() As Boolean
            Get
                Return Me.validToFieldSpecified
            End Get
            Set
                Me.validToFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Condition() As Term
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCalculation() As PriceCalculationParam
            Get
                Return Me.priceCalculationField
            End Get
            Set
                Me.priceCalculationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class LocalizedText
        
        ''' <summary>
        ''' One text in one language code. Lists of these form the multilingual names and
        ''' descriptions in this file, and nothing here prevents two entries with the same code.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, while LanguageCode, being a value type, is always
        ''' written.
        ''' </summary>
        Private textField As String
        
        '''<remarks/>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class ProductIdentifier
        
        ''' <summary>
        ''' Repeats the fields of SimpleProductIdentifier and adds ContractorId and SortOrder. The
        ''' two classes are unrelated types, so converting between them means copying fields by
        ''' hand.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Stored as a string, so any ordering by this value is text order: "10" sorts before "9"
        ''' unless the caller pads or parses it.
        ''' </summary>
        Private sortOrderField As String
        
        Private productIdField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        '''<remarks/>
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SortOrder() As String
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorydata")>  _
    Public Class ProductGroup
        
        Private idField As String
        
        ''' <summary>
        ''' Unlike Id, Name is a list of LocalizedText wrapped in a single Name element, one item
        ''' per language entry.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' Always written, so a group whose type was never assigned is sent with the enum's default
        ''' value.
        ''' </summary>
        Private productGroupTypeField As ProductGroupTypeEnum
        
        ''' <summary>
        ''' The wrapper element and each item are both named ProductIdentifiers, and the items
        ''' belong to the common catalog data namespace. For example, an array of three identifiers
        ''' produces one outer ProductIdentifiers element holding three inner ProductIdentifiers
        ''' elements.
        ''' </summary>
        Private productIdentifiersField() As ProductIdentifier
        
        ''' <summary>
        ''' A plain string that is omitted when Nothing. Nothing here links it to ContractorId on
        ''' the identifiers in the group.
        ''' </summary>
        Private ownerIdField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductGroupType() As ProductGroupTypeEnum
            Get
                Return Me.productGroupTypeField
            End Get
            Set
                Me.productGroupTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("ProductIdentifiers", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ProductIdentifiers() As ProductIdentifier()
            Get
                Return Me.productIdentifiersField
            End Get
            Set
                Me.productIdentifiersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnerId() As String
            Get
                Return Me.ownerIdField
            End Get
            Set
                Me.ownerIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class ProductSearchAndPriceCalculationCriteriaI18n
        
        ''' <summary>
        ''' Groups the inputs of a product search with price calculation. Optional members are
        ''' either reference types, omitted when Nothing, or value types paired with a Specified
        ''' flag. CurrencyCode, OrderDate and ValidityStart have no flag and are always written.
        ''' </summary>
        Private catalogIdField As String
        
        ''' <summary>
        ''' A nested period object. When it is Nothing the element is omitted; otherwise its Start,
        ''' End and FullCoverage are all written.
        ''' </summary>
        Private issueValidityTimeRangeField As TimePeriodSearchCriteria
        
        ''' <summary>
        ''' There is no Specified flag, so the currency is always sent, even when it still holds the
        ''' enum's default value.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Written only when NatureSpecified is True. Assigning a nature without setting the flag
        ''' sends no Nature element.
        ''' </summary>
        Private natureField As ProductNatureEnum
        
        Private natureFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each string becomes its own ValidationCode element, repeated in array order, with no
        ''' wrapper element.
        ''' </summary>
        Private validationCodeField() As String
        
        ''' <summary>
        ''' Typed as Object but limited by the two XmlElement attributes on Item. A DateTime is
        ''' written as ValidityEnd and a Value instance as Value, so the runtime type alone selects
        ''' the element name. Assigning any other type makes serialization throw, and Nothing writes
        ''' neither element. On read, test the type with TypeOf before casting.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' No Specified flag: if this is never assigned, DateTime.MinValue is written.
        ''' </summary>
        Private orderDateField As DateTime
        
        ''' <summary>
        ''' Always written, while the matching end is optional and arrives through Item, either as a
        ''' ValidityEnd date or as a Value.
        ''' </summary>
        Private validityStartField As DateTime
        
        ''' <summary>
        ''' Omitted when Nothing. The string is passed through without any format check.
        ''' </summary>
        Private promotionCodeField As String
        
        ''' <summary>
        ''' Sent only when CountryCodeSpecified is True. On read, that flag shows whether the
        ''' element was present.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Follows the same Specified pattern as CountryCode, so a request can leave the language
        ''' out entirely instead of sending the enum's default.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum
        
        Private languageCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IssueValidityTimeRange() As TimePeriodSearchCriteria
            Get
                Return Me.issueValidityTimeRangeField
            End Get
            Set
                Me.issueValidityTimeRangeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nature() As ProductNatureEnum
            Get
                Return Me.natureField
            End Get
            Set
                Me.natureField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NatureSpecified() As Boolean
            Get
                Return Me.natureFieldSpecified
            End Get
            Set
                Me.natureFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ValidationCode")>  _
        Public Property ValidationCode() As String()
            Get
                Return Me.validationCodeField
            End Get
            Set
                Me.validationCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ValidityEnd", GetType(DateTime)),  _
         System.Xml.Serialization.XmlElementAttribute("Value", GetType(Value))>  _
        Public Property Item() As Object
            Get
                ' The getter returns a boxed DateTime or a Value reference; casting without a type
                ' test fails when the other kind, or Nothing, is stored.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderDate() As DateTime
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidityStart() As DateTime
            Get
                Return Me.validityStartField
            End Get
            Set
                Me.validityStartField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class TimePeriodSearchCriteria
        
        ''' <summary>
        ''' All three members are value types without Specified flags, so a period always carries
        ''' both bounds and the coverage flag. A bound that was never assigned is written as
        ''' DateTime.MinValue.
        ''' </summary>
        Private startField As DateTime
        
        ''' <summary>
        ''' The property is bracketed as [End] because End is a Visual Basic keyword. The XML
        ''' element name is still End.
        ''' </summary>
        Private endField As DateTime
        
        ''' <summary>
        ''' Defaults to False when not assigned. Nothing in this class interprets the flag against
        ''' Start and End.
        ''' </summary>
        Private fullCoverageField As Boolean
        
        '''<remarks/>
        Public Property Start() As DateTime
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [End]() As DateTime
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FullCoverage() As Boolean
            Get
                Return Me.fullCoverageField
            End Get
            Set
                Me.fullCoverageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class Value
        
        ''' <summary>
        ''' Pairs a Decimal amount with a ValueUnitEnum unit, and both are always written. It
        ''' reaches the criteria class through the Object-typed Item, where its type makes the
        ''' serializer use the Value element name.
        ''' </summary>
        Private amountField As Decimal
        
        ''' <summary>
        ''' Having no Specified flag, an unassigned unit is sent as the enum's default, so the
        ''' amount alone never goes out without a unit.
        ''' </summary>
        Private unitField As ValueUnitEnum
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Unit() As ValueUnitEnum
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class ProductData
        
        ''' <summary>
        ''' Groups a Product, its CalculatedPrice and an optional count. The two object members are
        ''' omitted when Nothing.
        ''' </summary>
        Private productField As Product
        
        Private calculatedPriceField As CalculatedPrice
        
        ''' <summary>
        ''' A Long, so counts beyond the range of Integer fit. It is written only when
        ''' AvailableContingentSpecified is True.
        ''' </summary>
        Private availableContingentField As Long
        
        ''' <summary>
        ''' On read, True means the element was present. False means the count is absent rather than
        ''' zero, even though AvailableContingent then reads 0.
        ''' </summary>
        Private availableContingentFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Product() As Product
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalculatedPrice() As CalculatedPrice
            Get
                Return Me.calculatedPriceField
            End Get
            Set
                Me.calculatedPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AvailableContingent() As Long
            Get
                Return Me.availableContingentField
            End Get
            Set
                Me.availableContingentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AvailableContingentSpecified() As Boolean
            Get
                ' Check this flag before trusting AvailableContingent; otherwise a missing count
                ' is indistinguishable from a count of 0.
                Return Me.availableContingentFieldSpecified
            End Get
            Set
                Me.availableContingentFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
