' Defines the data contracts that XmlSerializer writes to and reads from the SOAP messages of a
' permission service: a credentials header, request items that update or block a permission, and
' the identification, attribute and history types those items carry. Each class only stores values
' in private fields behind pass-through properties, and the XML attributes decide element names,
' namespaces and which concrete type is written. Optional value-type members are paired with an
' XmlIgnore'd Specified flag that decides whether the member is written, so callers must set both
' the value and the flag. Abstract bases list their subclasses with XmlInclude, so each instance
' carries an xsi:type naming its concrete class.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Carries the caller's credentials. Because the class derives from SoapHeader, the Web Services
''' stack can place an instance in the envelope's Header rather than its Body. XmlRoot with
''' IsNullable False means the header element is always written as a plain element and never as
''' xsi:nil. SerializableAttribute also lets field-based serializers copy the private fields
''' directly, so renaming a field changes those formats even though the XML, which is keyed on
''' property names, stays the same.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorheader"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorheader", IsNullable:=false)>  _
Public Class AuthenticationHeader
    Inherits System.Web.Services.Protocols.SoapHeader
    
    ''' <summary>
    ''' ContractorId and ClientId are sent exactly as assigned. No member here checks them for
    ''' Nothing or emptiness, so a header that lacks either value still serializes.
    ''' </summary>
    Private contractorIdField As String
    
    Private clientIdField As String
    
    Private userNameField As String
    
    ''' <summary>
    ''' Like the other three strings, this has no Specified flag. A Nothing value makes
    ''' XmlSerializer leave the element out, while an empty string writes an empty element, so the
    ''' two cases differ on the wire.
    ''' </summary>
    Private passwordField As String
    
    Public Property ContractorId() As String
        Get
            Return Me.contractorIdField
        End Get
        Set
            Me.contractorIdField = value
        End Set
    End Property
    
    Public Property ClientId() As String
        Get
            Return Me.clientIdField
        End Get
        Set
            Me.clientIdField = value
        End Set
    End Property
    
    Public Property UserName() As String
        Get
            Return Me.userNameField
        End Get
        Set
            Me.userNameField = value
        End Set
    End Property
    
    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
End Class

''' <summary>
''' Describes a suspension that is attached to an update request. Suspend has no Specified
''' companion, so it is written on every serialization, even as False. The begin and end times are
''' optional: if SuspendBegin is set but SuspendBeginSpecified is left False, the element is dropped
''' and the message carries a suspension with no start time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission")>  _
Public Class SuspendInfo
    
    Private suspendField As Boolean
    
    ''' <summary>
    ''' Date is a value type and can't be Nothing, so an unset begin time holds Date.MinValue. That
    ''' is why presence is tracked in the separate flag below rather than by the value.
    ''' </summary>
    Private suspendBeginField As System.DateTime
    
    ''' <summary>
    ''' On serialization this flag gates whether SuspendBegin is written. On deserialization
    ''' XmlSerializer sets it to True when the element was present, so a False flag after reading
    ''' means the begin time was missing, not that it was MinValue.
    ''' </summary>
    Private suspendBeginFieldSpecified As Boolean
    
    Private suspendEndField As System.DateTime
    
    Private suspendEndFieldSpecified As Boolean
    
    Public Property Suspend() As Boolean
        Get
            Return Me.suspendField
        End Get
        Set
            Me.suspendField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This has no DataType, so it is written as xs:dateTime including the time of day.
    ''' DateAttributeValue.Value stores the same Date type but keeps only the date.
    ''' </summary>
    Public Property SuspendBegin() As Date
        Get
            Return Me.suspendBeginField
        End Get
        Set
            Me.suspendBeginField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. The serializer pairs it with SuspendBegin
    ''' only through the name plus the Specified suffix, so renaming one property without the other
    ''' silently breaks the pairing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SuspendBeginSpecified() As Boolean
        Get
            Return Me.suspendBeginFieldSpecified
        End Get
        Set
            Me.suspendBeginFieldSpecified = value
        End Set
    End Property
    
    Public Property SuspendEnd() As Date
        Get
            Return Me.suspendEndField
        End Get
        Set
            Me.suspendEndField = value
        End Set
    End Property
    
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

''' <summary>
''' One change request for an existing permission, addressed by PermissionSerialNumber. Every change
''' is optional. Reference members (SuspendInfo, NewDisplayText, Identification) are left out when
''' Nothing, and value members are left out while their Specified flag is False. For example, an
''' item with a serial number, a NewExpiryDate and NewExpiryDateSpecified = True serializes to just
''' those two elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission")>  _
Public Class UpdatePermissionCallItem
    
    ''' <summary>
    ''' This is the only member that names the target permission. Nothing in this class requires it
    ''' to be set, and a Nothing value omits the element.
    ''' </summary>
    Private permissionSerialNumberField As String
    
    ''' <summary>
    ''' Nothing omits the whole SuspendInfo element. A non-null instance is always written with at
    ''' least its Suspend flag, because that flag has no Specified companion.
    ''' </summary>
    Private suspendInfoField As SuspendInfo
    
    Private setPermanentNeutralField As Boolean
    
    ''' <summary>
    ''' With the flag True and the value False, an explicit False element is sent. On the wire that
    ''' is distinct from leaving the flag False, which sends no element at all.
    ''' </summary>
    Private setPermanentNeutralFieldSpecified As Boolean
    
    Private setNeutralOnceField As Boolean
    
    Private setNeutralOnceFieldSpecified As Boolean
    
    ''' <summary>
    ''' This value goes out only when NewValidityEndDateSpecified is True. Otherwise its
    ''' Date.MinValue default stays local and never reaches the message.
    ''' </summary>
    Private newValidityEndDateField As System.DateTime
    
    Private newValidityEndDateFieldSpecified As Boolean
    
    Private newExpiryDateField As System.DateTime
    
    Private newExpiryDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' A string can be Nothing, so it needs no Specified flag: Nothing omits the element, and an
    ''' empty string writes an empty one.
    ''' </summary>
    Private newDisplayTextField As String
    
    Private updateIdentificationsField As Boolean
    
    ''' <summary>
    ''' The flag pairs only with UpdateIdentifications. The class doesn't link it to the
    ''' Identification array, so a caller can send identifications without this flag, or the flag
    ''' without any identifications.
    ''' </summary>
    Private updateIdentificationsFieldSpecified As Boolean
    
    ''' <summary>
    ''' The array is declared with the abstract base type, so it can mix any subclasses listed in
    ''' Identification's XmlInclude attributes.
    ''' </summary>
    Private identificationField() As Identification
    
    Public Property PermissionSerialNumber() As String
        Get
            Return Me.permissionSerialNumberField
        End Get
        Set
            Me.permissionSerialNumberField = value
        End Set
    End Property
    
    Public Property SuspendInfo() As SuspendInfo
        Get
            Return Me.suspendInfoField
        End Get
        Set
            Me.suspendInfoField = value
        End Set
    End Property
    
    Public Property SetPermanentNeutral() As Boolean
        Get
            Return Me.setPermanentNeutralField
        End Get
        Set
            Me.setPermanentNeutralField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SetPermanentNeutralSpecified() As Boolean
        Get
            Return Me.setPermanentNeutralFieldSpecified
        End Get
        Set
            Me.setPermanentNeutralFieldSpecified = value
        End Set
    End Property
    
    Public Property SetNeutralOnce() As Boolean
        Get
            Return Me.setNeutralOnceField
        End Get
        Set
            Me.setNeutralOnceField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SetNeutralOnceSpecified() As Boolean
        Get
            Return Me.setNeutralOnceFieldSpecified
        End Get
        Set
            Me.setNeutralOnceFieldSpecified = value
        End Set
    End Property
    
    Public Property NewValidityEndDate() As Date
        Get
            Return Me.newValidityEndDateField
        End Get
        Set
            Me.newValidityEndDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NewValidityEndDateSpecified() As Boolean
        Get
            Return Me.newValidityEndDateFieldSpecified
        End Get
        Set
            Me.newValidityEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property NewExpiryDate() As Date
        Get
            Return Me.newExpiryDateField
        End Get
        Set
            Me.newExpiryDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NewExpiryDateSpecified() As Boolean
        Get
            Return Me.newExpiryDateFieldSpecified
        End Get
        Set
            Me.newExpiryDateFieldSpecified = value
        End Set
    End Property
    
    Public Property NewDisplayText() As String
        Get
            Return Me.newDisplayTextField
        End Get
        Set
            Me.newDisplayTextField = value
        End Set
    End Property
    
    Public Property UpdateIdentifications() As Boolean
        Get
            Return Me.updateIdentificationsField
        End Get
        Set
            Me.updateIdentificationsField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UpdateIdentificationsSpecified() As Boolean
        Get
            Return Me.updateIdentificationsFieldSpecified
        End Get
        Set
            Me.updateIdentificationsFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement on an array flattens it. Each entry becomes a sibling Identification element
    ''' directly inside the item, with no wrapping array element, and each carries its own xsi:type.
    ''' For example, one HashedCreditCard and one LicensePlateIdentification produce two
    ''' Identification elements with different xsi:type values. Nothing or an empty array writes no
    ''' Identification elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Identification")>  _
    Public Property Identification() As Identification()
        Get
            Return Me.identificationField
        End Get
        Set
            Me.identificationField = value
        End Set
    End Property
End Class

''' <summary>
''' An abstract base with no members of its own; it lets one array hold every kind of
''' identification. XmlInclude registers each subclass with XmlSerializer, which needs that list
''' both to write an xsi:type and to map an incoming xsi:type back to a class. An unlisted subclass
''' makes serialization through an Identification reference throw InvalidOperationException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HashedCreditCard)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentification)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor))>  _
Public MustInherit Class Identification
    
End Class

''' <summary>
''' A card identification with no member for a full card number, only a hash, a masked form and a
''' card type. All three are optional strings that are omitted when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class HashedCreditCard
    Inherits Identification
    
    ''' <summary>
    ''' Passed through as given. The class computes no hash, so the caller must supply a value that
    ''' has already been hashed.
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

''' <summary>
''' Identifies a vehicle by its registration. LicenseNo, Province, LicenseType and Vehicle are
''' optional strings that are omitted when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class LicensePlateIdentification
    Inherits Identification
    
    Private licenseNoField As String
    
    ''' <summary>
    ''' An enum is a value type with no Specified flag here, so Country is always written. An
    ''' instance whose country was never assigned sends the enum's zero value.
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

''' <summary>
''' A free-form identification described only by strings. None of its four members is validated or
''' required here, and each one is omitted when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class GenericIdentification
    Inherits Identification
    
    Private identificatorField As String
    
    Private typeField As String
    
    Private subTypeField As String
    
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
    
    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set
            Me.externalIdField = value
        End Set
    End Property
End Class

''' <summary>
''' A request to block a permission, addressed by PermissionSerialNumber. Apart from the serial
''' number and the Attributes array, every member is an optional value paired with a Specified flag.
''' A minimal block therefore sends only the serial number plus the members whose flags the caller
''' turned on. For example, setting BlockingReason without BlockingReasonSpecified = True sends no
''' reason at all.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission")>  _
Public Class BlockPermissionCallItem
    
    Private permissionSerialNumberField As String
    
    ''' <summary>
    ''' Written as xs:dateTime including the time of day. Nothing here checks that it falls before
    ''' ValidityEndDate or that only one of the two dates is set.
    ''' </summary>
    Private validityStartDateField As System.DateTime
    
    Private validityStartDateFieldSpecified As Boolean
    
    Private validityEndDateField As System.DateTime
    
    Private validityEndDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' Each element is written in the common namespace, not in this class's permission namespace;
    ''' the XmlArrayItem on the property below sets this.
    ''' </summary>
    Private attributesField() As Attribute
    
    ''' <summary>
    ''' When unset, an enum holds its zero member, and that value can't be told apart from a
    ''' deliberate choice of the same member. BlockingReasonSpecified is what decides whether the
    ''' field goes out.
    ''' </summary>
    Private blockingReasonField As BlockingReasonEnum
    
    Private blockingReasonFieldSpecified As Boolean
    
    Private blockingStartDateField As System.DateTime
    
    Private blockingStartDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' The four check-in and check-out Booleans below are independent. Each one has its own
    ''' Specified companion, so setting the check-in option says nothing about the check-out option.
    ''' </summary>
    Private pullCardInAtCheckInField As Boolean
    
    Private pullCardInAtCheckInFieldSpecified As Boolean
    
    Private pullCardInAtCheckOutField As Boolean
    
    Private pullCardInAtCheckOutFieldSpecified As Boolean
    
    Private closeBarrierAtCheckInField As Boolean
    
    Private closeBarrierAtCheckInFieldSpecified As Boolean
    
    Private closeBarrierAtCheckOutField As Boolean
    
    Private closeBarrierAtCheckOutFieldSpecified As Boolean
    
    Public Property PermissionSerialNumber() As String
        Get
            Return Me.permissionSerialNumberField
        End Get
        Set
            Me.permissionSerialNumberField = value
        End Set
    End Property
    
    Public Property ValidityStartDate() As Date
        Get
            Return Me.validityStartDateField
        End Get
        Set
            Me.validityStartDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidityStartDateSpecified() As Boolean
        Get
            Return Me.validityStartDateFieldSpecified
        End Get
        Set
            Me.validityStartDateFieldSpecified = value
        End Set
    End Property
    
    Public Property ValidityEndDate() As Date
        Get
            Return Me.validityEndDateField
        End Get
        Set
            Me.validityEndDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidityEndDateSpecified() As Boolean
        Get
            Return Me.validityEndDateFieldSpecified
        End Get
        Set
            Me.validityEndDateFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the Identification array, this array is wrapped. An Attributes element holds one
    ''' Attribute child per entry, in the common namespace. IsNullable False makes Nothing entries
    ''' get skipped rather than written as xsi:nil, so an array of three with one Nothing serializes
    ''' as two children.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property Attributes() As Attribute()
        Get
            Return Me.attributesField
        End Get
        Set
            Me.attributesField = value
        End Set
    End Property
    
    Public Property BlockingReason() As BlockingReasonEnum
        Get
            Return Me.blockingReasonField
        End Get
        Set
            Me.blockingReasonField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BlockingReasonSpecified() As Boolean
        Get
            Return Me.blockingReasonFieldSpecified
        End Get
        Set
            Me.blockingReasonFieldSpecified = value
        End Set
    End Property
    
    Public Property BlockingStartDate() As Date
        Get
            Return Me.blockingStartDateField
        End Get
        Set
            Me.blockingStartDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BlockingStartDateSpecified() As Boolean
        Get
            Return Me.blockingStartDateFieldSpecified
        End Get
        Set
            Me.blockingStartDateFieldSpecified = value
        End Set
    End Property
    
    Public Property PullCardInAtCheckIn() As Boolean
        Get
            Return Me.pullCardInAtCheckInField
        End Get
        Set
            Me.pullCardInAtCheckInField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PullCardInAtCheckInSpecified() As Boolean
        Get
            Return Me.pullCardInAtCheckInFieldSpecified
        End Get
        Set
            Me.pullCardInAtCheckInFieldSpecified = value
        End Set
    End Property
    
    Public Property PullCardInAtCheckOut() As Boolean
        Get
            Return Me.pullCardInAtCheckOutField
        End Get
        Set
            Me.pullCardInAtCheckOutField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PullCardInAtCheckOutSpecified() As Boolean
        Get
            Return Me.pullCardInAtCheckOutFieldSpecified
        End Get
        Set
            Me.pullCardInAtCheckOutFieldSpecified = value
        End Set
    End Property
    
    Public Property CloseBarrierAtCheckIn() As Boolean
        Get
            Return Me.closeBarrierAtCheckInField
        End Get
        Set
            Me.closeBarrierAtCheckInField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CloseBarrierAtCheckInSpecified() As Boolean
        Get
            Return Me.closeBarrierAtCheckInFieldSpecified
        End Get
        Set
            Me.closeBarrierAtCheckInFieldSpecified = value
        End Set
    End Property
    
    Public Property CloseBarrierAtCheckOut() As Boolean
        Get
            Return Me.closeBarrierAtCheckOutField
        End Get
        Set
            Me.closeBarrierAtCheckOutField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CloseBarrierAtCheckOutSpecified() As Boolean
        Get
            Return Me.closeBarrierAtCheckOutFieldSpecified
        End Get
        Set
            Me.closeBarrierAtCheckOutFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' A keyed, typed value with localized names. Name is a list of translations and Value is the
''' polymorphic AttributeValue. IsVariable and Category are value types without Specified flags, so
''' both are written even when the caller never set them, as False and the enum's zero member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class Attribute
    
    Private attributeTypeIdField As String
    
    Private nameField() As LocalizedText
    
    Private keyField As String
    
    ''' <summary>
    ''' Declared with the abstract type, so the concrete subclass decides the content. For example,
    ''' an IntAttributeValue holding 5 is written as a Value element with xsi:type IntAttributeValue
    ''' and an inner Value element containing 5. Nothing omits the element.
    ''' </summary>
    Private valueField As AttributeValue
    
    Private isVariableField As Boolean
    
    Private categoryField As AttributeCategoryEnum
    
    Private metaInfoField As String
    
    ''' <summary>
    ''' ULong rules out negative orders at the type level. The zero default is sent only while
    ''' SortOrderSpecified is True, which keeps an explicit order of zero distinct from no order.
    ''' </summary>
    Private sortOrderField As ULong
    
    Private sortOrderFieldSpecified As Boolean
    
    Public Property AttributeTypeId() As String
        Get
            Return Me.attributeTypeIdField
        End Get
        Set
            Me.attributeTypeIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Wraps the translations in a Name element with LocalizedText children. No Namespace is given
    ''' because Attribute and LocalizedText share the common namespace, and Nothing entries are
    ''' skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
    Public Property Name() As LocalizedText()
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Key() As String
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property
    
    Public Property Value() As AttributeValue
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
    
    Public Property IsVariable() As Boolean
        Get
            Return Me.isVariableField
        End Get
        Set
            Me.isVariableField = value
        End Set
    End Property
    
    Public Property Category() As AttributeCategoryEnum
        Get
            Return Me.categoryField
        End Get
        Set
            Me.categoryField = value
        End Set
    End Property
    
    Public Property MetaInfo() As String
        Get
            Return Me.metaInfoField
        End Get
        Set
            Me.metaInfoField = value
        End Set
    End Property
    
    Public Property SortOrder() As ULong
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SortOrderSpecified() As Boolean
        Get
            Return Me.sortOrderFieldSpecified
        End Get
        Set
            Me.sortOrderFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' One text in one language; an array of these gives the same label in several languages.
''' LanguageCode has no Specified flag, so it is always written, and an unassigned code carries the
''' enum's zero value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class LocalizedText
    
    Private languageCodeField As LanguageCodeEnum
    
    Private textField As String
    
    Public Property LanguageCode() As LanguageCodeEnum
        Get
            Return Me.languageCodeField
        End Get
        Set
            Me.languageCodeField = value
        End Set
    End Property
    
    Public Property Text() As String
        Get
            Return Me.textField
        End Get
        Set
            Me.textField = value
        End Set
    End Property
End Class

''' <summary>
''' An abstract base for the typed value of an Attribute. It has no members, and each subclass
''' exposes a single Value property of a different type. The XmlInclude list is what lets the
''' serializer write and read the xsi:type for these subclasses, and a subclass left off the list
''' can't be serialized through an AttributeValue reference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BooleanAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DateTimeAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DateAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedLongAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DecimalAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(IntAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StringAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryAttributeValue)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ImageAttributeValue))>  _
Public MustInherit Class AttributeValue
    
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class BooleanAttributeValue
    Inherits AttributeValue
    
    ''' <summary>
    ''' Always written, so a newly created instance sends False.
    ''' </summary>
    Private valueField As Boolean
    
    Public Property Value() As Boolean
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' Written as xs:dateTime with the time of day, in contrast to DateAttributeValue, which holds the
''' same Date type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class DateTimeAttributeValue
    Inherits AttributeValue
    
    Private valueField As Date
    
    Public Property Value() As Date
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class DateAttributeValue
    Inherits AttributeValue
    
    Private valueField As Date
    
    ''' <summary>
    ''' DataType date makes XmlSerializer write and read only the calendar date. The time of day in
    ''' the stored value is dropped on the wire, so a value at 14:30 comes back as midnight after a
    ''' round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property Value() As Date
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' ULong spans 0 to 18446744073709551615. Values above 9223372036854775807 fit here but not in
''' LongAttributeValue, and negative values fit only there.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class UnsignedLongAttributeValue
    Inherits AttributeValue
    
    Private valueField As ULong
    
    Public Property Value() As ULong
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class LongAttributeValue
    Inherits AttributeValue
    
    Private valueField As Long
    
    Public Property Value() As Long
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class DecimalAttributeValue
    Inherits AttributeValue
    
    ''' <summary>
    ''' Decimal keeps base-10 digits exactly, so a value such as 0.1 survives the round trip without
    ''' the rounding a binary floating type would add.
    ''' </summary>
    Private valueField As Decimal
    
    Public Property Value() As Decimal
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class IntAttributeValue
    Inherits AttributeValue
    
    ''' <summary>
    ''' Integer is 32-bit, so values outside -2147483648 to 2147483647 need LongAttributeValue. An
    ''' incoming value out of that range fails during deserialization.
    ''' </summary>
    Private valueField As Integer
    
    Public Property Value() As Integer
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class StringAttributeValue
    Inherits AttributeValue
    
    ''' <summary>
    ''' Nothing omits the inner Value element, while an empty string writes an empty one, so the two
    ''' stay distinguishable.
    ''' </summary>
    Private valueField As String
    
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' Raw bytes with a free-form MIME type label. Nothing checks that Mimetype matches the bytes, and
''' a Nothing label is simply omitted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class BinaryAttributeValue
    Inherits AttributeValue
    
    Private valueField() As Byte
    
    Private mimetypeField As String
    
    ''' <summary>
    ''' base64Binary makes the bytes travel as Base64 text, where every 3 bytes become 4 characters.
    ''' For example, a 30-byte array is written as 40 characters.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
    Public Property Value() As Byte()
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
    
    Public Property Mimetype() As String
        Get
            Return Me.mimetypeField
        End Get
        Set
            Me.mimetypeField = value
        End Set
    End Property
End Class

''' <summary>
''' Wraps an Image rather than raw bytes, so the value carries its own kind and dimensions. A
''' Nothing Image omits the inner element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class ImageAttributeValue
    Inherits AttributeValue
    
    Private valueField As Image
    
    Public Property Value() As Image
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' Image bytes plus their declared kind and size. Height, Width and Length are ULong value types
''' without Specified flags, so all three are always written, even as 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class Image
    
    Private imageTypeField As ImageTypeEnum
    
    Private heightField As ULong
    
    Private widthField As ULong
    
    ''' <summary>
    ''' Nothing here derives Length, Height or Width from Data. The caller has to set them to match
    ''' the bytes, and a mismatch passes through unchecked.
    ''' </summary>
    Private lengthField As ULong
    
    Private dataField() As Byte
    
    Public Property ImageType() As ImageTypeEnum
        Get
            Return Me.imageTypeField
        End Get
        Set
            Me.imageTypeField = value
        End Set
    End Property
    
    Public Property Height() As ULong
        Get
            Return Me.heightField
        End Get
        Set
            Me.heightField = value
        End Set
    End Property
    
    Public Property Width() As ULong
        Get
            Return Me.widthField
        End Get
        Set
            Me.widthField = value
        End Set
    End Property
    
    Public Property Length() As ULong
        Get
            Return Me.lengthField
        End Get
        Set
            Me.lengthField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Base64-encoded like BinaryAttributeValue.Value. A 300-byte image adds 400 characters to the
    ''' message.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
    Public Property Data() As Byte()
        Get
            Return Me.dataField
        End Get
        Set
            Me.dataField = value
        End Set
    End Property
End Class

''' <summary>
''' An abstract base for one recorded use of a permission, shared by sales and access entries.
''' UsageTime and Usage have no Specified flags, so they are always written, and Id is omitted only
''' when Nothing. The XmlInclude list lets a reader map each xsi:type back to SalesHistoryEntry or
''' AccessHistoryEntry.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SalesHistoryEntry)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AccessHistoryEntry))>  _
Public MustInherit Class HistoryEntry
    
    Private idField As String
    
    ''' <summary>
    ''' An unset time is written as Date.MinValue rather than omitted, because no flag gates it.
    ''' </summary>
    Private usageTimeField As Date
    
    Private usageField As UsageEnum
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property UsageTime() As Date
        Get
            Return Me.usageTimeField
        End Get
        Set
            Me.usageTimeField = value
        End Set
    End Property
    
    Public Property Usage() As UsageEnum
        Get
            Return Me.usageField
        End Get
        Set
            Me.usageField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds access counts and the locations that were left and entered. PassageCounter is always
''' written, while ReleaseCounter and ChangedPoints appear only when their Specified flag is True.
''' After deserialization, a False flag means the element was missing, not that the count was 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission")>  _
Public Class AccessHistoryEntry
    Inherits HistoryEntry
    
    Private releaseCounterField As ULong
    
    Private releaseCounterFieldSpecified As Boolean
    
    Private passageCounterField As ULong
    
    ''' <summary>
    ''' Each of the four location arrays is a wrapped list of LocalizedText. Nothing omits the
    ''' wrapper entirely, while an empty array writes an empty wrapper element.
    ''' </summary>
    Private leftLocationNameField() As LocalizedText
    
    Private leftLocationDescriptionField() As LocalizedText
    
    Private enteredLocationNameField() As LocalizedText
    
    Private enteredLocationDescriptionField() As LocalizedText
    
    Private changedPointsField As ULong
    
    Private changedPointsFieldSpecified As Boolean
    
    Public Property ReleaseCounter() As ULong
        Get
            Return Me.releaseCounterField
        End Get
        Set
            Me.releaseCounterField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReleaseCounterSpecified() As Boolean
        Get
            Return Me.releaseCounterFieldSpecified
        End Get
        Set
            Me.releaseCounterFieldSpecified = value
        End Set
    End Property
    
    Public Property PassageCounter() As ULong
        Get
            Return Me.passageCounterField
        End Get
        Set
            Me.passageCounterField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The items' namespace is given explicitly because this class sits in the permission namespace
    ''' while LocalizedText is declared in the common one. This keeps the item elements in the
    ''' namespace of their own type.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property LeftLocationName() As LocalizedText()
        Get
            Return Me.leftLocationNameField
        End Get
        Set
            Me.leftLocationNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property LeftLocationDescription() As LocalizedText()
        Get
            Return Me.leftLocationDescriptionField
        End Get
        Set
            Me.leftLocationDescriptionField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property EnteredLocationName() As LocalizedText()
        Get
            Return Me.enteredLocationNameField
        End Get
        Set
            Me.enteredLocationNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property EnteredLocationDescription() As LocalizedText()
        Get
            Return Me.enteredLocationDescriptionField
        End Get
        Set
            Me.enteredLocationDescriptionField = value
        End Set
    End Property
    
    Public Property ChangedPoints() As ULong
        Get
            Return Me.changedPointsField
        End Get
        Set
            Me.changedPointsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Set by XmlSerializer when ChangedPoints was present in the incoming entry; ChangedPoints is
    ''' read as meaningful only when this is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ChangedPointsSpecified() As Boolean
        Get
            Return Me.changedPointsFieldSpecified
        End Get
        Set
            Me.changedPointsFieldSpecified = value
        End Set
    End Property
End Class
