' Declares the XML shapes exchanged with a permission web service: a SOAP authentication header,
' plus the permission, identification, attribute, image, paging and tax records carried in its
' messages. Each class only holds private fields behind public get/set properties, and no method
' checks, converts or links values, so all behaviour comes from the System.Xml.Serialization
' attributes that XmlSerializer reads. Abstract bases such as Identification and AttributeValue
' name their concrete subclasses with XmlInclude, so a member typed as the base can hold any
' listed subclass, marked in the XML by xsi:type. Optional value-type elements are paired with a
' Boolean ...Specified property that the serializer checks on write and sets on read.
Imports System.Xml.Serialization

Namespace PermissionService
    
    ''' <summary>
    ''' Because it inherits SoapHeader, an instance can be sent as a SOAP header element instead of
    ''' in the message body. XmlRoot with IsNullable False means a null header is left out rather
    ''' than written as an xsi:nil element. Serializable allows runtime serialization of the object,
    ''' and DebuggerStepThrough makes the debugger step over these trivial accessors. None of the
    ''' six properties has a Specified partner, because all six are reference types, so any left as
    ''' Nothing is simply not emitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IsNullable:=False)>  _
    Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Backing store for ClientName. XmlSerializer works only through public properties and
        ''' ignores private fields, so every field in this namespace is reached only through its
        ''' property.
        ''' </summary>
        Private clientNameField As String
        
        ''' <summary>
        ''' Held separately from ClientName. Nothing in this class ties the two together, so each is
        ''' sent exactly as the caller set it.
        ''' </summary>
        Private workingClientNameField As String
        
        ''' <summary>
        ''' UserName and Password go out as ordinary text elements inside the header. This class
        ''' stores and returns exactly what was assigned.
        ''' </summary>
        Private userNameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' A nested complex element. When Nothing it is omitted; when set, its two choice pairs
        ''' decide which point-of-sale and sales-channel element names appear inside it.
        ''' </summary>
        Private salesContextField As SalesContext
        
        ''' <summary>
        ''' Carried verbatim: nothing here creates or checks it, so any value that should appear
        ''' must be set by the caller before the header is sent.
        ''' </summary>
        Private correlationIdField As String
        
        '''<remarks/>
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                ' The setter stores the reference as given, with no trimming or null check;
                ' Nothing here makes the serializer drop the ClientName element.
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
                ' The value is stored as plain text with no transformation; what is assigned here
                ' is what appears in the header element.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader")>  _
    Public Class SalesContext
        
        ''' <summary>
        ''' SalesContext holds two either-or pairs: Item with ItemElementName, and Item1 with
        ''' Item1ElementName. In each pair the string is the single value and the enum picks the XML
        ''' element name it is written under.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' ItemElementName is XmlIgnore'd, so it never appears in the XML itself. The
        ''' XmlChoiceIdentifier on Item points the serializer at it: on write its value selects
        ''' PointOfSaleId or PointOfSaleName as the element name, and on read the serializer sets it
        ''' from whichever of those two elements it found.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        ''' <summary>
        ''' The second choice slot, written as either SalesChannelId or SalesChannelName depending
        ''' on Item1ElementName.
        ''' </summary>
        Private item1Field As String
        
        ''' <summary>
        ''' Set this together with Item1. Assigning Item1 alone leaves this enum at its zero value,
        ''' and that value alone then decides the element name.
        ''' </summary>
        Private item1ElementNameField As Item1ChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PointOfSaleId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PointOfSaleName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set
                ' Changing Item does not touch ItemElementName. For example, switching from an id
                ' to a name string needs both setters called, or the name text goes out under the
                ' id element.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                ' The setter only stores the enum. The value has effect only at serialization
                ' time, when it chooses the element name for Item.
                Me.itemElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("SalesChannelName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("Item1ElementName")>  _
        Public Property Item1() As String
            Get
                Return Me.item1Field
            End Get
            Set
                ' Like Item, this setter leaves the paired Item1ElementName unchanged, so both
                ' must be updated when the kind of sales-channel value changes.
                Me.item1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Item1ElementName() As Item1ChoiceType
            Get
                Return Me.item1ElementNameField
            End Get
            Set
                Me.item1ElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class SuspendInfo
        
        ''' <summary>
        ''' SuspendInfo carries a suspend flag and an optional time window. Suspend has no Specified
        ''' partner, so it is always written, including when it is False.
        ''' </summary>
        Private suspendField As Boolean
        
        ''' <summary>
        ''' SuspendBegin is a value type and cannot be Nothing, so whether it is present is tracked
        ''' by SuspendBeginSpecified: the element is written only while that flag is True.
        ''' </summary>
        Private suspendBeginField As Date
        
        ''' <summary>
        ''' On read, the serializer sets this to True when a SuspendBegin element was present.
        ''' Otherwise it stays False and SuspendBegin reads as DateTime's default, MinValue, not a
        ''' real date.
        ''' </summary>
        Private suspendBeginFieldSpecified As Boolean
        
        ''' <summary>
        ''' SuspendEnd follows the same pattern, with its own flag.
        ''' </summary>
        Private suspendEndField As Date
        
        ''' <summary>
        ''' The two flags are independent, so a window open at either end can be expressed. For
        ''' example, SuspendBeginSpecified True with SuspendEndSpecified False writes only
        ''' SuspendBegin.
        ''' </summary>
        Private suspendEndFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Suspend() As Boolean
            Get
                Return Me.suspendField
            End Get
            Set
                Me.suspendField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SuspendBegin() As Date
            Get
                Return Me.suspendBeginField
            End Get
            Set
                ' Assigning a date here does not set SuspendBeginSpecified. Callers must also set
                ' that flag to True, or the date is left out of the XML without any error.
                Me.suspendBeginField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SuspendBeginSpecified() As Boolean
            Get
                Return Me.suspendBeginFieldSpecified
            End Get
            Set
                Me.suspendBeginFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SuspendEnd() As Date
            Get
                Return Me.suspendEndField
            End Get
            Set
                ' As with SuspendBegin, storing a value here has no effect on the XML until
                ' SuspendEndSpecified is True.
                Me.suspendEndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SuspendEndSpecified() As Boolean
            Get
                Return Me.suspendEndFieldSpecified
            End Get
            Set
                Me.suspendEndFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class AsynchronousExecutionToken
        
        ''' <summary>
        ''' Holds a single string and adds no behaviour. Whatever ExecutionId arrives is kept as is,
        ''' and Nothing means the element was absent.
        ''' </summary>
        Private executionIdField As String
        
        '''<remarks/>
        Public Property ExecutionId() As String
            Get
                Return Me.executionIdField
            End Get
            Set
                Me.executionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class IdentificationInfo

        ''' <summary>
        ''' IdentificationInfo pairs one identification with its permission records. The field is
        ''' typed as the abstract Identification, so on read the xsi:type in the XML decides which
        ''' concrete subclass is created here.
        ''' </summary>
        Private identificationField As Identification

        ''' <summary>
        ''' XmlArrayItem with IsNullable False makes the serializer write a PermissionInfo wrapper
        ''' element with one child per entry, skipping Nothing entries instead of writing them as
        ''' nil. A Nothing array omits the wrapper; an empty array writes an empty wrapper.
        ''' </summary>
        Private permissionInfoField() As PermissionInfo

        '''<remarks/>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set(ByVal value As Identification)
                Me.identificationField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property PermissionInfo() As PermissionInfo()
            Get
                ' Returns the stored array reference, not a copy, so changing an element of the
                ' returned array changes what this object will serialize.
                Return Me.permissionInfoField
            End Get
            Set(ByVal value As PermissionInfo())
                Me.permissionInfoField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HashedCreditCard)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ETicketAbleIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public MustInherit Class Identification

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class HashedCreditCard
        Inherits Identification

        ''' <summary>
        ''' HashedCreditCard is one concrete Identification. The abstract base declares no members;
        ''' its only role is to let a member typed as Identification hold any subclass named in its
        ''' XmlInclude list. HashedNo and MaskedNo are separate strings, and this class derives
        ''' neither from the other.
        ''' </summary>
        Private hashedNoField As String

        Private maskedNoField As String

        ''' <summary>
        ''' CardType is a free string rather than an enum, so any text received is accepted on read
        ''' and stored unchanged.
        ''' </summary>
        Private cardTypeField As String

        '''<remarks/>
        Public Property HashedNo() As String
            Get
                Return Me.hashedNoField
            End Get
            Set(ByVal value As String)
                Me.hashedNoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MaskedNo() As String
            Get
                Return Me.maskedNoField
            End Get
            Set(ByVal value As String)
                Me.maskedNoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CardType() As String
            Get
                Return Me.cardTypeField
            End Get
            Set(ByVal value As String)
                Me.cardTypeField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class LicensePlateIdentification
        Inherits Identification

        ''' <summary>
        ''' LicensePlateIdentification derives directly from Identification, so unlike the
        ''' ETicketAbleIdentification family it has no ETicketData slot.
        ''' </summary>
        Private licenseNoField As String

        ''' <summary>
        ''' Country is an enum with no Specified flag, so it is always written, using the enum's
        ''' zero value if never assigned. On read, text that matches no CountryCodeEnum member makes
        ''' XmlSerializer throw instead of storing a default.
        ''' </summary>
        Private countryField As CountryCodeEnum

        ''' <summary>
        ''' Province, LicenseType and Vehicle are optional strings: each element is written only
        ''' when its value is not Nothing, and on read an absent element leaves it Nothing.
        ''' </summary>
        Private provinceField As String

        Private licenseTypeField As String

        Private vehicleField As String

        '''<remarks/>
        Public Property LicenseNo() As String
            Get
                Return Me.licenseNoField
            End Get
            Set(ByVal value As String)
                Me.licenseNoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Country() As CountryCodeEnum
            Get
                Return Me.countryField
            End Get
            Set(ByVal value As CountryCodeEnum)
                ' The enum setter accepts any CountryCodeEnum value, including numeric values
                ' outside the declared members; such a value is found only when serialization
                ' fails to name it.
                Me.countryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Province() As String
            Get
                Return Me.provinceField
            End Get
            Set(ByVal value As String)
                Me.provinceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseType() As String
            Get
                Return Me.licenseTypeField
            End Get
            Set(ByVal value As String)
                Me.licenseTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Vehicle() As String
            Get
                Return Me.vehicleField
            End Get
            Set(ByVal value As String)
                Me.vehicleField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public MustInherit Class ETicketAbleIdentification
        Inherits Identification

        ''' <summary>
        ''' A second abstract layer: every subclass of ETicketAbleIdentification inherits this
        ''' ETicketData slot. Its own XmlInclude list repeats the subclasses below it, so
        ''' serializing through this type also recognises them.
        ''' </summary>
        Private eTicketDataField As ETicketData

        '''<remarks/>
        Public Property ETicketData() As ETicketData
            Get
                Return Me.eTicketDataField
            End Get
            Set(ByVal value As ETicketData)
                ' Stores the reference as given; Nothing omits the ETicketData element for this
                ' identification.
                Me.eTicketDataField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")> _
    Public Class ETicketData

        ''' <summary>
        ''' ETicketData groups the delivery settings and the reported result for an e-ticket.
        ''' RecipientEmail is a plain string, and this class does not check its format.
        ''' </summary>
        Private recipientEmailField As String

        ''' <summary>
        ''' DeliveryType is an enum with no Specified flag, so it is always written, using the
        ''' enum's zero value if never assigned.
        ''' </summary>
        Private deliveryTypeField As DeliveryType

        ''' <summary>
        ''' A nested reference: Nothing omits the element, and on read it stays Nothing when the
        ''' response carries no result.
        ''' </summary>
        Private eTicketSystemResultField As ETicketSystemResult

        '''<remarks/>
        Public Property RecipientEmail() As String
            Get
                Return Me.recipientEmailField
            End Get
            Set(ByVal value As String)
                Me.recipientEmailField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DeliveryType() As DeliveryType
            Get
                Return Me.deliveryTypeField
            End Get
            Set(ByVal value As DeliveryType)
                Me.deliveryTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ETicketSystemResult() As ETicketSystemResult
            Get
                Return Me.eTicketSystemResultField
            End Get
            Set(ByVal value As ETicketSystemResult)
                Me.eTicketSystemResultField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")> _
    Public Class ETicketSystemResult

        ''' <summary>
        ''' ETicketSystemResult: Status has no flag and is always written; WebLink is written only
        ''' when it is not Nothing.
        ''' </summary>
        Private statusField As ETicketStatus

        Private webLinkField As String

        ''' <summary>
        ''' Canceled is optional. Together with CanceledSpecified it separates "not reported" (flag
        ''' False) from an explicit False.
        ''' </summary>
        Private canceledField As Boolean

        ''' <summary>
        ''' For example, Canceled False with CanceledSpecified True writes a Canceled element
        ''' holding false, while CanceledSpecified False writes no Canceled element at all.
        ''' </summary>
        Private canceledFieldSpecified As Boolean

        '''<remarks/>
        Public Property Status() As ETicketStatus
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As ETicketStatus)
                Me.statusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property WebLink() As String
            Get
                Return Me.webLinkField
            End Get
            Set(ByVal value As String)
                Me.webLinkField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Canceled() As Boolean
            Get
                Return Me.canceledField
            End Get
            Set(ByVal value As Boolean)
                ' Setting Canceled does not set CanceledSpecified, so the value is not sent until
                ' that flag is also set to True.
                Me.canceledField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CanceledSpecified() As Boolean
            Get
                Return Me.canceledFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.canceledFieldSpecified = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class GenericIdentification
        Inherits ETicketAbleIdentification

        ''' <summary>
        ''' GenericIdentification is a concrete subclass of ETicketAbleIdentification, so besides
        ''' these six strings it carries the inherited ETicketData. All six are untyped strings, and
        ''' this class gives no fixed meaning to Type, SubType or the two info fields.
        ''' </summary>
        Private identificatorField As String

        Private typeField As String

        Private subTypeField As String

        Private infoField1Field As String

        Private infoField2Field As String

        ''' <summary>
        ''' ExternalId is stored as given; no relation to Identificator is enforced, so the two may
        ''' be equal, different or either may be Nothing.
        ''' </summary>
        Private externalIdField As String

        '''<remarks/>
        Public Property Identificator() As String
            Get
                Return Me.identificatorField
            End Get
            Set(ByVal value As String)
                Me.identificatorField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                ' Each setter here only stores the string; the serializer writes each of the six
                ' elements only when its value is not Nothing.
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set(ByVal value As String)
                Me.subTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InfoField1() As String
            Get
                Return Me.infoField1Field
            End Get
            Set(ByVal value As String)
                Me.infoField1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property InfoField2() As String
            Get
                Return Me.infoField2Field
            End Get
            Set(ByVal value As String)
                Me.infoField2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set(ByVal value As String)
                Me.externalIdField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")> _
    Public Class PermissionInfo

        ''' <summary>
        ''' PermissionInfo joins one PermissionDetails record with the identifications it applies
        ''' to. Permission is Nothing when the element is absent.
        ''' </summary>
        Private permissionField As PermissionDetails

        ''' <summary>
        ''' The XmlArrayItem namespace differs from this class's own and matches the one in
        ''' Identification's XmlType, so the items inside the wrapper are written in that namespace.
        ''' Each item can be any XmlInclude'd subclass, marked with xsi:type. On read, items in any
        ''' other namespace are not matched and are left out.
        ''' </summary>
        Private identificationField() As Identification

        '''<remarks/>
        Public Property Permission() As PermissionDetails
            Get
                Return Me.permissionField
            End Get
            Set(ByVal value As PermissionDetails)
                Me.permissionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=False)> _
        Public Property Identification() As Identification()
            Get
                Return Me.identificationField
            End Get
            Set(ByVal value As Identification())
                ' Replacing the array swaps the whole list; entries that are Nothing are skipped
                ' when writing because of IsNullable False.
                Me.identificationField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")> _
    Public Class PermissionDetails

        ''' <summary>
        ''' PermissionDetails is the central permission record: a serial number, four optional
        ''' timestamps, an optional layer number, and a list of typed attributes. SerialNumber is
        ''' written only when it is not Nothing.
        ''' </summary>
        Private serialNumberField As String

        ''' <summary>
        ''' Issued follows the Specified pattern. DateTime defaults to MinValue, so IssuedSpecified
        ''' should be checked before Issued is treated as a real date.
        ''' </summary>
        Private issuedField As System.DateTime

        ''' <summary>
        ''' The serializer sets this to True on read when an Issued element was present, and writes
        ''' Issued only while it is True.
        ''' </summary>
        Private issuedFieldSpecified As Boolean

        ''' <summary>
        ''' ActiveFrom and ActiveTo each have their own flag, so one bound can be present without
        ''' the other.
        ''' </summary>
        Private activeFromField As System.DateTime

        Private activeFromFieldSpecified As Boolean

        ''' <summary>
        ''' For example, ActiveFromSpecified True with ActiveToSpecified False sends only a start.
        ''' This class does not check that ActiveFrom comes before ActiveTo.
        ''' </summary>
        Private activeToField As System.DateTime

        Private activeToFieldSpecified As Boolean

        ''' <summary>
        ''' LastUsage uses the same optional pattern; unset, it is neither written nor meaningful.
        ''' </summary>
        Private lastUsageField As System.DateTime

        Private lastUsageFieldSpecified As Boolean

        ''' <summary>
        ''' LayerNumber is a ULong, which maps to xs:unsignedLong with a range from 0 to
        ''' 18446744073709551615. A negative value in incoming XML fails to parse and makes
        ''' deserialization throw.
        ''' </summary>
        Private layerNumberField As ULong

        ''' <summary>
        ''' The serializer writes LayerNumber only while this flag is True, so a layer of 0 is sent
        ''' only if the flag is set.
        ''' </summary>
        Private layerNumberFieldSpecified As Boolean

        ''' <summary>
        ''' Named propertyField because Property is a VB keyword, which is also why the public
        ''' member is declared as [Property] in brackets. Its element type Attribute resolves to the
        ''' class declared in this namespace, not System.Attribute, because the nearer declaration
        ''' wins.
        ''' </summary>
        Private propertyField() As Attribute

        '''<remarks/>
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set(ByVal value As String)
                Me.serialNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Issued() As System.DateTime
            Get
                Return Me.issuedField
            End Get
            Set(ByVal value As System.DateTime)
                Me.issuedField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IssuedSpecified() As Boolean
            Get
                Return Me.issuedFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.issuedFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property ActiveFrom() As System.DateTime
            Get
                Return Me.activeFromField
            End Get
            Set(ByVal value As System.DateTime)
                Me.activeFromField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActiveFromSpecified() As Boolean
            Get
                Return Me.activeFromFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.activeFromFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property ActiveTo() As System.DateTime
            Get
                Return Me.activeToField
            End Get
            Set(ByVal value As System.DateTime)
                ' Assigning ActiveTo leaves ActiveToSpecified unchanged; both must be set for the
                ' end bound to reach the XML.
                Me.activeToField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActiveToSpecified() As Boolean
            Get
                Return Me.activeToFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.activeToFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastUsage() As System.DateTime
            Get
                Return Me.lastUsageField
            End Get
            Set(ByVal value As System.DateTime)
                Me.lastUsageField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LastUsageSpecified() As Boolean
            Get
                Return Me.lastUsageFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.lastUsageFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property LayerNumber() As ULong
            Get
                Return Me.layerNumberField
            End Get
            Set(ByVal value As ULong)
                Me.layerNumberField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LayerNumberSpecified() As Boolean
            Get
                Return Me.layerNumberFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.layerNumberFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=False)> _
        Public Property [Property]() As Attribute()
            Get
                ' Returns the stored array itself. Items are written inside the Property wrapper,
                ' in the namespace URI named in the XmlArrayItem attribute above.
                Return Me.propertyField
            End Get
            Set(ByVal value As Attribute())
                Me.propertyField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class Attribute
        Inherits BaseAttribute

        ''' <summary>
        ''' Attribute extends BaseAttribute, so each entry also has the inherited Key and Value; the
        ''' members here add a type id, localized names, a flag, free metadata and an ordering.
        ''' XmlSerializer writes the base class's members before these.
        ''' </summary>
        Private attributeTypeIdField As String

        ''' <summary>
        ''' Name holds one LocalizedText per language, and its items use the namespace URI declared
        ''' by LocalizedText's XmlType. Nothing prevents two entries with the same LanguageCode;
        ''' both are kept and written in array order.
        ''' </summary>
        Private nameField() As LocalizedText

        ''' <summary>
        ''' IsVariable has no Specified flag, so it is always written, as false when never set.
        ''' </summary>
        Private isVariableField As Boolean

        ''' <summary>
        ''' MetaInfo is a free string, not parsed by this class; Nothing omits it.
        ''' </summary>
        Private metaInfoField As String

        ''' <summary>
        ''' SortOrder here is an optional ULong. TaxDetail.SortOrder, by contrast, is a string, so
        ''' the two are not interchangeable.
        ''' </summary>
        Private sortOrderField As ULong

        ''' <summary>
        ''' SortOrder is written only while this flag is True, so an attribute with order 0 and the
        ''' flag False carries no ordering at all.
        ''' </summary>
        Private sortOrderFieldSpecified As Boolean

        '''<remarks/>
        Public Property AttributeTypeId() As String
            Get
                Return Me.attributeTypeIdField
            End Get
            Set(ByVal value As String)
                Me.attributeTypeIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)> _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As LocalizedText())
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property IsVariable() As Boolean
            Get
                Return Me.isVariableField
            End Get
            Set(ByVal value As Boolean)
                Me.isVariableField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MetaInfo() As String
            Get
                Return Me.metaInfoField
            End Get
            Set(ByVal value As String)
                Me.metaInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SortOrder() As ULong
            Get
                Return Me.sortOrderField
            End Get
            Set(ByVal value As ULong)
                Me.sortOrderField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.sortOrderFieldSpecified = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")> _
    Public Class LocalizedText

        ''' <summary>
        ''' LanguageCode is an enum with no Specified flag, so it is always written. An incoming
        ''' code that matches no LanguageCodeEnum member makes deserialization throw.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum

        ''' <summary>
        ''' The text for that language. It is stored as given, and Nothing omits the element,
        ''' leaving only the language code.
        ''' </summary>
        Private textField As String

        '''<remarks/>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set(ByVal value As LanguageCodeEnum)
                Me.languageCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set(ByVal value As String)
                Me.textField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Attribute)), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class BaseAttribute

        ''' <summary>
        ''' BaseAttribute is concrete and is also the base of Attribute. Its XmlInclude of Attribute
        ''' lets a BaseAttribute-typed slot hold an Attribute instance. Key is a plain string with
        ''' no uniqueness enforced across an attribute array, so duplicate keys survive a round
        ''' trip.
        ''' </summary>
        Private keyField As String

        ''' <summary>
        ''' Value is typed as the abstract AttributeValue, whose XmlInclude list names the ten value
        ''' subclasses. The subclass chosen decides both the CLR type read back and the xsi:type
        ''' written; for example, an IntAttributeValue holding 5 is written with xsi:type naming
        ''' IntAttributeValue and a Value element containing 5.
        ''' </summary>
        Private valueField As AttributeValue

        '''<remarks/>
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set(ByVal value As String)
                Me.keyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Value() As AttributeValue
            Get
                ' AttributeValue declares no members, so callers need a TypeOf test or TryCast to
                ' the concrete subclass to reach the typed Value.
                Return Me.valueField
            End Get
            Set(ByVal value As AttributeValue)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BooleanAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateTimeAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedLongAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LongAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DecimalAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IntAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StringAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryAttributeValue)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ImageAttributeValue)), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public MustInherit Class AttributeValue

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class BooleanAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' Written as xs:boolean, true or false. There is no Specified flag, so an unset instance
        ''' writes false.
        ''' </summary>
        Private valueField As Boolean

        '''<remarks/>
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Boolean)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class DateTimeAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' Written as a full xs:dateTime including the time of day. The DateTime's Kind decides
        ''' whether a local offset, a Z, or no zone marker is written.
        ''' </summary>
        Private valueField As System.DateTime

        '''<remarks/>
        Public Property Value() As System.DateTime
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As System.DateTime)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class DateAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' DataType date writes only the calendar date and drops the time part. For example, a
        ''' value holding 2 PM on some day goes out as just that day and reads back as midnight.
        ''' </summary>
        Private valueField As System.DateTime

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property Value() As System.DateTime
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As System.DateTime)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class UnsignedLongAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' ULong maps to xs:unsignedLong and covers 0 to 18446744073709551615; a minus sign in
        ''' incoming XML makes parsing fail. LongAttributeValue is the signed choice.
        ''' </summary>
        Private valueField As ULong

        '''<remarks/>
        Public Property Value() As ULong
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As ULong)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class LongAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' Long maps to xs:long, a signed 64-bit range from -9223372036854775808 to
        ''' 9223372036854775807. Numbers above that range fit only in UnsignedLongAttributeValue.
        ''' </summary>
        Private valueField As Long

        '''<remarks/>
        Public Property Value() As Long
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Long)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class DecimalAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' Decimal maps to xs:decimal and keeps base-10 digits exactly; for example 0.1 stays 0.1,
        ''' which a Double cannot represent exactly. Values beyond Decimal's range fail on read.
        ''' </summary>
        Private valueField As Decimal

        '''<remarks/>
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class IntAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' Integer maps to xs:int, from -2147483648 to 2147483647. A larger number in incoming XML
        ''' fails to parse, and LongAttributeValue is needed for wider values.
        ''' </summary>
        Private valueField As Integer

        '''<remarks/>
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Integer)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class StringAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' A Nothing Value omits the element, leaving a StringAttributeValue with no Value child;
        ''' an empty string writes an empty element.
        ''' </summary>
        Private valueField As String

        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class BinaryAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' DataType base64Binary writes the bytes as base64 text, where every 3 bytes become 4
        ''' characters. For example, a 10-byte array is written as 16 characters including padding.
        ''' </summary>
        Private valueField() As Byte

        ''' <summary>
        ''' Mimetype is a free string kept beside the bytes; nothing checks it against their
        ''' content.
        ''' </summary>
        Private mimetypeField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Byte())
                ' Stores the array reference itself, so later changes to the caller's array also
                ' change what is serialized.
                Me.valueField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Mimetype() As String
            Get
                Return Me.mimetypeField
            End Get
            Set(ByVal value As String)
                Me.mimetypeField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class ImageAttributeValue
        Inherits AttributeValue

        ''' <summary>
        ''' ImageAttributeValue wraps an Image object rather than raw bytes, so the type and
        ''' dimensions travel together with the data.
        ''' </summary>
        Private valueField As Image

        '''<remarks/>
        Public Property Value() As Image
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Image)
                Me.valueField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")> _
    Public Class Image

        ''' <summary>
        ''' ImageType is an enum with no Specified flag, so it is always written, using the enum's
        ''' zero value when unset.
        ''' </summary>
        Private imageTypeField As ImageTypeEnum

        ''' <summary>
        ''' Height, Width and Length are ULongs with no Specified flags, so each is always written,
        ''' as 0 if never assigned.
        ''' </summary>
        Private heightField As ULong

        Private widthField As ULong

        ''' <summary>
        ''' Length is a separate number: no code here keeps it in step with the size of Data, so
        ''' changing one leaves the other as it was.
        ''' </summary>
        Private lengthField As ULong

        ''' <summary>
        ''' Data is written as base64 text like BinaryAttributeValue's bytes, and Nothing omits the
        ''' element.
        ''' </summary>
        Private dataField() As Byte

        '''<remarks/>
        Public Property ImageType() As ImageTypeEnum
            Get
                Return Me.imageTypeField
            End Get
            Set(ByVal value As ImageTypeEnum)
                Me.imageTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Height() As ULong
            Get
                Return Me.heightField
            End Get
            Set(ByVal value As ULong)
                Me.heightField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Width() As ULong
            Get
                Return Me.widthField
            End Get
            Set(ByVal value As ULong)
                Me.widthField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Length() As ULong
            Get
                Return Me.lengthField
            End Get
            Set(ByVal value As ULong)
                Me.lengthField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Property Data() As Byte()
            Get
                ' Returns the stored byte array itself, not a copy.
                Return Me.dataField
            End Get
            Set(ByVal value As Byte())
                Me.dataField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")> _
    Public Class PagingResult

        ''' <summary>
        ''' PagingResult: TotalRows has no Specified flag and is always written, while BlockSize and
        ''' FirstRow are each optional.
        ''' </summary>
        Private totalRowsField As Integer

        ''' <summary>
        ''' BlockSize is meaningful only while BlockSizeSpecified is True; otherwise its 0 marks
        ''' absence, not a size.
        ''' </summary>
        Private blockSizeField As Integer

        Private blockSizeFieldSpecified As Boolean

        ''' <summary>
        ''' Nothing in this class relates FirstRow, BlockSize and TotalRows. For example, TotalRows
        ''' 250 with BlockSize 100 and FirstRow 200 is held as three independent numbers, and any
        ''' page arithmetic or bounds check is left to callers.
        ''' </summary>
        Private firstRowField As Integer

        ''' <summary>
        ''' Set to True on read when a FirstRow element arrived. It must be set by hand before
        ''' writing, or FirstRow is omitted.
        ''' </summary>
        Private firstRowFieldSpecified As Boolean

        '''<remarks/>
        Public Property TotalRows() As Integer
            Get
                Return Me.totalRowsField
            End Get
            Set(ByVal value As Integer)
                Me.totalRowsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set(ByVal value As Integer)
                Me.blockSizeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property BlockSizeSpecified() As Boolean
            Get
                Return Me.blockSizeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.blockSizeFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set(ByVal value As Integer)
                Me.firstRowField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FirstRowSpecified() As Boolean
            Get
                Return Me.firstRowFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.firstRowFieldSpecified = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")> _
    Public Class TaxDetail

        ''' <summary>
        ''' TaxDetail: Name and TaxShortName are free strings, each omitted when Nothing.
        ''' </summary>
        Private nameField As String

        ''' <summary>
        ''' TaxValue is optional through TaxValueSpecified. TaxAmount below has no flag and is
        ''' always written, so an unset TaxAmount goes out as 0.
        ''' </summary>
        Private taxValueField As Decimal

        Private taxValueFieldSpecified As Boolean

        ''' <summary>
        ''' Decimal keeps the amount's base-10 digits exactly. This class does not compute it from
        ''' TaxValue or relate the two in any way.
        ''' </summary>
        Private taxAmountField As Decimal

        Private taxShortNameField As String

        ''' <summary>
        ''' DataType integer marks the element as xs:integer, a type with no fixed size, which is
        ''' why it is held as a String. Callers convert it themselves, for example Integer.Parse
        ''' turning "3" into 3, unlike the ULong SortOrder on Attribute.
        ''' </summary>
        Private sortOrderField As String

        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TaxValue() As Decimal
            Get
                Return Me.taxValueField
            End Get
            Set(ByVal value As Decimal)
                Me.taxValueField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxValueSpecified() As Boolean
            Get
                Return Me.taxValueFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.taxValueFieldSpecified = value
            End Set
        End Property

        '''<remarks/>
        Public Property TaxAmount() As Decimal
            Get
                Return Me.taxAmountField
            End Get
            Set(ByVal value As Decimal)
                Me.taxAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TaxShortName() As String
            Get
                Return Me.taxShortNameField
            End Get
            Set(ByVal value As String)
                Me.taxShortNameField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property SortOrder() As String
            Get
                Return Me.sortOrderField
            End Get
            Set(ByVal value As String)
                ' The setter stores the text unchanged. Nothing here checks that it is a valid
                ' integer before it is written.
                Me.sortOrderField = value
            End Set
        End Property

    End Class

End Namespace
