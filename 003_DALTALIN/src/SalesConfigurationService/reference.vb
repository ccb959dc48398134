' Defines the XML-serializable data contracts for a SOAP sales-configuration service, plus a
' credential block that travels in the SOAP header. A caller fills an AuthenticationHeader and a
' request object such as GetPointOfSaleConfigurationRequest. XmlSerializer turns each public
' property into a child element named after it and reads the reply back into the same classes.
' GetPointOfSaleConfigurationResponse holds a PointOfSaleSalesConfiguration, which nests User,
' OrganizationDetail with its Address and Image, Catalog and SubCatalog arrays, and PosMapItem
' entries. No class has behaviour beyond storing values. Optional value-type members are written
' only when their paired Specified flag is True, so callers must set that flag alongside the
' value.
Option Strict On
Option Explicit On


Namespace SalesConfigurationService

    ''' <summary>
    ''' Carries the caller's identity and a correlation value in the SOAP header. Inheriting
    ''' SoapHeader lets a proxy method declare it through SoapHeaderAttribute, so the framework
    ''' writes it into the envelope header rather than the body. XmlRoot fixes the namespace of the
    ''' header block, and the service matches that namespace. Changing it means the block no longer
    ''' lines up with what the service reads, even though the class still compiles and serializes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/soapheader", IsNullable:=false)>  _
    Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' The five backing fields stay private, so XmlSerializer never sees them directly and
        ''' renaming one changes nothing on the wire. Renaming a public property does change the
        ''' element name, because no ElementName override is given. Any string left Nothing is left
        ''' out of the header entirely, so the service sees a missing element rather than an empty
        ''' one.
        ''' </summary>
        Private clientNameField As String

        ''' <summary>
        ''' Kept as a separate value from ClientName. Nothing in this class copies one into the
        ''' other or checks that the two agree, so callers set each explicitly.
        ''' </summary>
        Private workingClientNameField As String

        Private userNameField As String

        Private passwordField As String

        Private correlationIdField As String

        ''' <summary>
        ''' Each property only passes its field through, with no trimming or validation. Whatever
        ''' string is assigned is exactly what appears as element text in the header.
        ''' </summary>
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
            End Set
        End Property

        Public Property WorkingClientName() As String
            Get
                Return Me.workingClientNameField
            End Get
            Set
                Me.workingClientNameField = value
            End Set
        End Property

        ''' <summary>
        ''' UserName and Password are stored and serialized exactly as assigned. This class does no
        ''' hashing, encoding or length checking, and it does not check whether either value is
        ''' present before the call goes out.
        ''' </summary>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The accessor returns the same reference it was given. Clearing it means assigning
        ''' Nothing, after which the Password element disappears from the next serialized header.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' The correlation value is only carried. This class neither creates one nor checks its
        ''' format, so a caller that wants related calls grouped must set the same string on each
        ''' outgoing header itself.
        ''' </summary>
        Public Property CorrelationId() As String
            Get
                Return Me.correlationIdField
            End Get
            Set
                Me.correlationIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps one calendar day in the data namespace. It has a single member and no Specified flag,
    ''' so serializing an instance always writes a Date element, even when the value was never set
    ''' and still holds Date.MinValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class PublicHoliday

        ''' <summary>
        ''' As a value type the field defaults to Date.MinValue. With no Specified companion, an
        ''' unset instance is written with that minimum date rather than leaving the element out.
        ''' </summary>
        Private dateField As Date

        ''' <summary>
        ''' The name is in brackets because Date is a Visual Basic keyword. DataType "date" makes
        ''' the serializer write only the day part. A value holding 18:45 on some day goes out as
        ''' that day alone and reads back as midnight of the same day, so time-of-day information
        ''' does not survive a round trip.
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
    End Class

    ''' <summary>
    ''' Describes a point of sale by identifier, name and owning channel identifier. Its four
    ''' members are written in declaration order, and that order decides the element sequence the
    ''' service's schema expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class PointOfSale

        Private idField As String

        ''' <summary>
        ''' Active has no Specified flag, so it is always serialized. An instance built without
        ''' setting it goes out as False, and the service cannot tell that apart from an explicitly
        ''' inactive point of sale.
        ''' </summary>
        Private activeField As Boolean

        Private nameField As String

        Private salesChannelIdField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the channel identifier as a plain string. Nothing here resolves it to a
        ''' SalesChannelConfiguration or checks that such a channel exists, so any lookup by this
        ''' value is the caller's job.
        ''' </summary>
        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Abstract base for client records. XmlInclude registers NamedClient in advance, so a
    ''' Client-typed member holding a NamedClient is written with an xsi:type marker. Reading it
    ''' back depends on that marker to choose the concrete class, since MustInherit forbids creating
    ''' a plain Client. A new subclass needs its own XmlInclude here or serialization of it fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NamedClient))>  _
    Public MustInherit Class Client

        Private idField As String

        Private shortNameField As String

        Private nameField As String

        ''' <summary>
        ''' Active is always written, with False when never set, because it has no Specified flag.
        ''' </summary>
        Private activeField As Boolean

        Private organizationIdField As String

        ''' <summary>
        ''' OrganizationId and OrganizationShortName are independent strings. Nothing keeps them
        ''' consistent, so updating one does not update the other.
        ''' </summary>
        Private organizationShortNameField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        Public Property OrganizationId() As String
            Get
                Return Me.organizationIdField
            End Get
            Set
                Me.organizationIdField = value
            End Set
        End Property

        Public Property OrganizationShortName() As String
            Get
                Return Me.organizationShortNameField
            End Get
            Set
                Me.organizationShortNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds a Type member to the inherited Client members. The serializer writes the base-class
    ''' elements first and then Type, so moving members between the two classes changes the element
    ''' order on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class NamedClient
        Inherits Client

        ''' <summary>
        ''' An enum field with no Specified companion is always serialized. An instance whose Type
        ''' was never set is sent with the enum's default value.
        ''' </summary>
        Private typeField As NamedClientTypeEnum

        Public Property Type() As NamedClientTypeEnum
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Configuration for one sales channel: identity, properties, time zone, organization, user and
    ''' assigned catalogs. It shares most members with PointOfSaleSalesConfiguration but adds
    ''' SalesChannelOrganizationId. It leaves out the point-of-sale members, the contractor map and
    ''' ForceUpgrade, so the two classes cannot be filled from one another without copying member by
    ''' member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class SalesChannelConfiguration

        Private salesChannelIdField As String

        Private salesChannelExternalIdField As String

        Private salesChannelShortNameField As String

        Private salesChannelNameField As String

        Private salesChannelCountryCodeField As String

        ''' <summary>
        ''' Key/value pairs kept in the order they arrive. Nothing enforces unique keys, so a
        ''' duplicate key survives a round trip as two separate entries, and a lookup has to decide
        ''' which one wins.
        ''' </summary>
        Private salesChannelPropertiesField() As ClientProperty

        Private salesChannelTimeZoneField As String

        Private salesChannelOrganizationIdField As String

        ''' <summary>
        ''' UserPolicy is always written, as False when never set, because it has no Specified flag.
        ''' </summary>
        Private userPolicyField As Boolean

        Private userField As User

        Private organizationDetailField As OrganizationDetail

        ''' <summary>
        ''' Declared as Catalog, but because Catalog carries XmlInclude for SubCatalog, entries can
        ''' come back as SubCatalog instances. Code that needs MasterCatalogId must test each
        ''' element's runtime type.
        ''' </summary>
        Private assignedCatalogsField() As Catalog

        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property

        Public Property SalesChannelExternalId() As String
            Get
                Return Me.salesChannelExternalIdField
            End Get
            Set
                Me.salesChannelExternalIdField = value
            End Set
        End Property

        Public Property SalesChannelShortName() As String
            Get
                Return Me.salesChannelShortNameField
            End Get
            Set
                Me.salesChannelShortNameField = value
            End Set
        End Property

        Public Property SalesChannelName() As String
            Get
                Return Me.salesChannelNameField
            End Get
            Set
                Me.salesChannelNameField = value
            End Set
        End Property

        Public Property SalesChannelCountryCode() As String
            Get
                Return Me.salesChannelCountryCodeField
            End Get
            Set
                Me.salesChannelCountryCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a wrapper element named SalesChannelProperties that contains one
        ''' ClientProperty element per entry. IsNullable False makes Nothing entries disappear
        ''' instead of being written as nil, so an array of three entries with a Nothing in the
        ''' middle reads back as two. A Nothing array leaves out the wrapper entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property SalesChannelProperties() As ClientProperty()
            Get
                Return Me.salesChannelPropertiesField
            End Get
            Set
                Me.salesChannelPropertiesField = value
            End Set
        End Property

        Public Property SalesChannelTimeZone() As String
            Get
                Return Me.salesChannelTimeZoneField
            End Get
            Set
                Me.salesChannelTimeZoneField = value
            End Set
        End Property

        Public Property SalesChannelOrganizationId() As String
            Get
                Return Me.salesChannelOrganizationIdField
            End Get
            Set
                Me.salesChannelOrganizationIdField = value
            End Set
        End Property

        Public Property UserPolicy() As Boolean
            Get
                Return Me.userPolicyField
            End Get
            Set
                Me.userPolicyField = value
            End Set
        End Property

        Public Property User() As User
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property

        Public Property OrganizationDetail() As OrganizationDetail
            Get
                Return Me.organizationDetailField
            End Get
            Set
                Me.organizationDetailField = value
            End Set
        End Property

        ''' <summary>
        ''' No wrapper is used: each catalog becomes its own sibling element named AssignedCatalogs.
        ''' A zero-length array therefore writes nothing and reads back as Nothing rather than as an
        ''' empty array, so readers must allow for Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AssignedCatalogs")>  _
        Public Property AssignedCatalogs() As Catalog()
            Get
                Return Me.assignedCatalogsField
            End Get
            Set
                Me.assignedCatalogsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One key/value string pair. It offers no lookup or comparison, so the arrays that hold these
    ''' pairs are searched linearly by whoever reads them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class ClientProperty

        Private keyField As String

        Private valueField As String

        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property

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
    ''' A user account as returned with a configuration. Four optional value-type members carry
    ''' Specified flags: TechnicalUser, PasswordExpiryDate, PasswordReminderDate and LastLogin. Each
    ''' one is sent only when its flag is set, and after reading, the flag tells whether the service
    ''' included that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class User

        Private idField As String

        Private userNameField As String

        Private technicalUserField As Boolean

        ''' <summary>
        ''' Paired with TechnicalUser by XmlSerializer's naming rule. Reading a message without that
        ''' element leaves both False, while an element holding false sets this flag True, so the
        ''' flag separates "not sent" from "explicitly false".
        ''' </summary>
        Private technicalUserFieldSpecified As Boolean

        ''' <summary>
        ''' Roles are held as plain strings. Nothing here checks them against a known list or
        ''' removes duplicates.
        ''' </summary>
        Private userRolesField() As String

        Private userInfoField As String

        Private userLocaleField As String

        Private emailField As String

        Private phoneField As String

        Private mobilePhoneField As String

        ''' <summary>
        ''' Paired with its Specified flag and written as date-only. Setting only the date without
        ''' the flag leaves the element out of the outgoing XML.
        ''' </summary>
        Private passwordExpiryDateField As Date

        Private passwordExpiryDateFieldSpecified As Boolean

        Private passwordReminderDateField As Date

        Private passwordReminderDateFieldSpecified As Boolean

        Private organizationIdField As String

        ''' <summary>
        ''' Unlike the two password dates, no DataType is given, so this is written as a full
        ''' date-time including the time of day. The value's Kind decides whether a time-zone offset
        ''' appears.
        ''' </summary>
        Private lastLoginField As Date

        Private lastLoginFieldSpecified As Boolean

        ''' <summary>
        ''' Active has no Specified flag and is always written, as False when never set.
        ''' </summary>
        Private activeField As Boolean

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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

        Public Property TechnicalUser() As Boolean
            Get
                Return Me.technicalUserField
            End Get
            Set
                Me.technicalUserField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore stops the flag from being emitted as an element of its own. Its only job is to
        ''' switch the TechnicalUser element on or off and to report afterwards whether that element
        ''' was read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TechnicalUserSpecified() As Boolean
            Get
                Return Me.technicalUserFieldSpecified
            End Get
            Set
                Me.technicalUserFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Written as repeated sibling UserRoles elements with no wrapper. An empty array produces
        ''' no elements and deserializes back to Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UserRoles")>  _
        Public Property UserRoles() As String()
            Get
                Return Me.userRolesField
            End Get
            Set
                Me.userRolesField = value
            End Set
        End Property

        Public Property UserInfo() As String
            Get
                Return Me.userInfoField
            End Get
            Set
                Me.userInfoField = value
            End Set
        End Property

        Public Property UserLocale() As String
            Get
                Return Me.userLocaleField
            End Get
            Set
                Me.userLocaleField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property MobilePhone() As String
            Get
                Return Me.mobilePhoneField
            End Get
            Set
                Me.mobilePhoneField = value
            End Set
        End Property

        ''' <summary>
        ''' Date-only like the holiday date, so the time part is dropped. It is written only when
        ''' PasswordExpiryDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property PasswordExpiryDate() As Date
            Get
                Return Me.passwordExpiryDateField
            End Get
            Set
                Me.passwordExpiryDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PasswordExpiryDateSpecified() As Boolean
            Get
                Return Me.passwordExpiryDateFieldSpecified
            End Get
            Set
                Me.passwordExpiryDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Same date-only, flag-controlled handling as the expiry date. Nothing here checks that
        ''' the reminder falls before the expiry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property PasswordReminderDate() As Date
            Get
                Return Me.passwordReminderDateField
            End Get
            Set
                Me.passwordReminderDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PasswordReminderDateSpecified() As Boolean
            Get
                Return Me.passwordReminderDateFieldSpecified
            End Get
            Set
                Me.passwordReminderDateFieldSpecified = value
            End Set
        End Property

        Public Property OrganizationId() As String
            Get
                Return Me.organizationIdField
            End Get
            Set
                Me.organizationIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a full date-time when LastLoginSpecified is True. If the element is absent on
        ''' read, the value stays Date.MinValue with the flag False.
        ''' </summary>
        Public Property LastLogin() As Date
            Get
                Return Me.lastLoginField
            End Get
            Set
                Me.lastLoginField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LastLoginSpecified() As Boolean
            Get
                Return Me.lastLoginFieldSpecified
            End Get
            Set
                Me.lastLoginFieldSpecified = value
            End Set
        End Property

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Organization master data: identifiers, names, contact strings, a postal Address, a logo
    ''' Image, an optional shift type and banking and tax identifiers. Id and OrganizationId are
    ''' separate members, and this class does not relate them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class OrganizationDetail

        Private idField As String

        Private organizationShortNameField As String

        Private organizationNameField As String

        Private organizationIdField As String

        Private emailField As String

        Private faxField As String

        Private websiteField As String

        ''' <summary>
        ''' Address is declared in a different XML namespace from this class, so its child elements
        ''' are written qualified in that namespace even while nested here. A reader that ignores
        ''' namespaces will miss them.
        ''' </summary>
        Private addressField As Address

        Private phoneField As String

        ''' <summary>
        ''' Holds the logo image, which may be large because it carries raw bytes. A Nothing value
        ''' simply leaves the Logo element out.
        ''' </summary>
        Private logoField As Image

        ''' <summary>
        ''' Enum value paired with ShiftTypeSpecified. Unless that flag is True the ShiftType
        ''' element is not sent, whatever value the field holds.
        ''' </summary>
        Private shiftTypeField As ShiftTypeEnum

        Private shiftTypeFieldSpecified As Boolean

        Private ibanField As String

        Private taxIdentificationNumberField As String

        Private legalIdentificationNumberField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property OrganizationShortName() As String
            Get
                Return Me.organizationShortNameField
            End Get
            Set
                Me.organizationShortNameField = value
            End Set
        End Property

        Public Property OrganizationName() As String
            Get
                Return Me.organizationNameField
            End Get
            Set
                Me.organizationNameField = value
            End Set
        End Property

        Public Property OrganizationId() As String
            Get
                Return Me.organizationIdField
            End Get
            Set
                Me.organizationIdField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property

        Public Property Website() As String
            Get
                Return Me.websiteField
            End Get
            Set
                Me.websiteField = value
            End Set
        End Property

        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Logo() As Image
            Get
                Return Me.logoField
            End Get
            Set
                Me.logoField = value
            End Set
        End Property

        Public Property ShiftType() As ShiftTypeEnum
            Get
                Return Me.shiftTypeField
            End Get
            Set
                Me.shiftTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Set True by the serializer when the reply contains ShiftType. Check it before trusting
        ''' ShiftType, because an absent element leaves the enum at its default.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShiftTypeSpecified() As Boolean
            Get
                Return Me.shiftTypeFieldSpecified
            End Get
            Set
                Me.shiftTypeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Iban and the two identification numbers are plain strings. No format, checksum or
        ''' country-specific validation happens in this class.
        ''' </summary>
        Public Property Iban() As String
            Get
                Return Me.ibanField
            End Get
            Set
                Me.ibanField = value
            End Set
        End Property

        Public Property TaxIdentificationNumber() As String
            Get
                Return Me.taxIdentificationNumberField
            End Get
            Set
                Me.taxIdentificationNumberField = value
            End Set
        End Property

        Public Property LegalIdentificationNumber() As String
            Get
                Return Me.legalIdentificationNumberField
            End Get
            Set
                Me.legalIdentificationNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A postal address with four free-form lines plus city, postal code, country code and region.
    ''' It sits in a shared namespace separate from the sales data types. All members are optional
    ''' strings, and any left Nothing are left out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/commondata")>  _
    Public Class Address

        Private address1stLineField As String

        Private address2ndLineField As String

        Private address3rdLineField As String

        Private address4thLineField As String

        Private cityField As String

        Private zipCodeField As String

        ''' <summary>
        ''' Country code is carried as text with no length or casing check, so whatever the service
        ''' sends is kept as is.
        ''' </summary>
        Private countryCodeField As String

        Private regionNameField As String

        Public Property Address1stLine() As String
            Get
                Return Me.address1stLineField
            End Get
            Set
                Me.address1stLineField = value
            End Set
        End Property

        Public Property Address2ndLine() As String
            Get
                Return Me.address2ndLineField
            End Get
            Set
                Me.address2ndLineField = value
            End Set
        End Property

        Public Property Address3rdLine() As String
            Get
                Return Me.address3rdLineField
            End Get
            Set
                Me.address3rdLineField = value
            End Set
        End Property

        Public Property Address4thLine() As String
            Get
                Return Me.address4thLineField
            End Get
            Set
                Me.address4thLineField = value
            End Set
        End Property

        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property

        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property

        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property

        Public Property RegionName() As String
            Get
                Return Me.regionNameField
            End Get
            Set
                Me.regionNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Image metadata together with the raw image bytes. Height, Width and Length are Long with no
    ''' Specified flags, so they are always written, as 0 when never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/commondata")>  _
    Public Class Image

        Private imageTypeField As ImageTypeEnum

        ''' <summary>
        ''' Nothing ties these numbers to Data. A 2048-byte Data array with Length left at 0 is sent
        ''' as such, so the sender must keep Length equal to Data.Length itself.
        ''' </summary>
        Private heightField As Long

        Private widthField As Long

        Private lengthField As Long

        Private dataField() As Byte

        Public Property ImageType() As ImageTypeEnum
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property

        Public Property Height() As Long
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property

        Public Property Width() As Long
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property

        Public Property Length() As Long
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property

        ''' <summary>
        ''' base64Binary makes the bytes travel as base64 text, which takes four characters for
        ''' every three bytes. A 2048-byte image becomes 683 groups, or 2732 characters, in the
        ''' message. Nothing as Data leaves the element out.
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
    ''' Describes a catalog and the contractor it belongs to. XmlInclude allows SubCatalog instances
    ''' wherever a Catalog is expected, and these come back typed as SubCatalog when the reply marks
    ''' them with xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubCatalog))>  _
    Public Class Catalog

        Private idField As String

        Private externalIdField As String

        Private shortNameField As String

        Private nameField As String

        Private contractorIdField As String

        Private contractorShortNameField As String

        ''' <summary>
        ''' The two access-configuration identifiers are carried as opaque strings. This class does
        ''' not interpret them or link them to anything.
        ''' </summary>
        Private accessConfigBundleSystemIdField As String

        Private accessConfigBundleIdField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property

        Public Property ContractorShortName() As String
            Get
                Return Me.contractorShortNameField
            End Get
            Set
                Me.contractorShortNameField = value
            End Set
        End Property

        Public Property AccessConfigBundleSystemId() As String
            Get
                Return Me.accessConfigBundleSystemIdField
            End Get
            Set
                Me.accessConfigBundleSystemIdField = value
            End Set
        End Property

        Public Property AccessConfigBundleId() As String
            Get
                Return Me.accessConfigBundleIdField
            End Get
            Set
                Me.accessConfigBundleIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A catalog that also records a master catalog identifier. Nothing resolves that identifier
    ''' against the other catalogs in the same array, so the parent may be missing from the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class SubCatalog
        Inherits Catalog

        Private masterCatalogIdField As String

        Public Property MasterCatalogId() As String
            Get
                Return Me.masterCatalogIdField
            End Get
            Set
                Me.masterCatalogIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Settings for one contractor on a point of sale: contractor identity and currency, company
    ''' and cash-desk identifiers, a private-key string, a default flag, and payment and cash
    ''' rounding. Three optional value-type members use Specified flags: the two rounding precisions
    ''' and NetPrices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class PosMapItem

        Private contractorIdField As String

        Private contractorShortNameField As String

        Private contractorDefaultCurrencyField As String

        Private contractorTypeField As String

        Private contractorsubTypeField As String

        Private companyIdField As String

        Private cashDeskIdField As String

        Private externalIdField As String

        Private privateKeyField As String

        ''' <summary>
        ''' DefaultContractor is always written. Nothing here or in ContractorPosMap checks that
        ''' exactly one entry is marked as default, so readers must cope with none or several.
        ''' </summary>
        Private defaultContractorField As Boolean

        ''' <summary>
        ''' Rounding rules are free text, and this class has no logic that applies them. Each rule
        ''' sits next to a Decimal precision that is sent only when its Specified flag is set.
        ''' </summary>
        Private paymentRoundingRuleField As String

        ''' <summary>
        ''' A precision of 0.05 set without PaymentRoundingPrecisionSpecified is not serialized, so
        ''' the service sees no precision at all. Decimals are written in invariant-culture form,
        ''' whatever the machine's locale.
        ''' </summary>
        Private paymentRoundingPrecisionField As Decimal

        Private paymentRoundingPrecisionFieldSpecified As Boolean

        Private cashRoundingRuleField As String

        Private cashRoundingPrecisionField As Decimal

        Private cashRoundingPrecisionFieldSpecified As Boolean

        ''' <summary>
        ''' Paired with NetPricesSpecified. Reading a reply without the element leaves NetPrices
        ''' False and the flag False, which separates "not configured" from an explicit gross-price
        ''' setting.
        ''' </summary>
        Private netPricesField As Boolean

        Private netPricesFieldSpecified As Boolean

        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property

        Public Property ContractorShortName() As String
            Get
                Return Me.contractorShortNameField
            End Get
            Set
                Me.contractorShortNameField = value
            End Set
        End Property

        Public Property ContractorDefaultCurrency() As String
            Get
                Return Me.contractorDefaultCurrencyField
            End Get
            Set
                Me.contractorDefaultCurrencyField = value
            End Set
        End Property

        Public Property ContractorType() As String
            Get
                Return Me.contractorTypeField
            End Get
            Set
                Me.contractorTypeField = value
            End Set
        End Property

        Public Property ContractorsubType() As String
            Get
                Return Me.contractorsubTypeField
            End Get
            Set
                Me.contractorsubTypeField = value
            End Set
        End Property

        Public Property CompanyId() As String
            Get
                Return Me.companyIdField
            End Get
            Set
                Me.companyIdField = value
            End Set
        End Property

        Public Property CashDeskId() As String
            Get
                Return Me.cashDeskIdField
            End Get
            Set
                Me.cashDeskIdField = value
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

        Public Property PrivateKey() As String
            Get
                Return Me.privateKeyField
            End Get
            Set
                Me.privateKeyField = value
            End Set
        End Property

        Public Property DefaultContractor() As Boolean
            Get
                Return Me.defaultContractorField
            End Get
            Set
                Me.defaultContractorField = value
            End Set
        End Property

        Public Property PaymentRoundingRule() As String
            Get
                Return Me.paymentRoundingRuleField
            End Get
            Set
                Me.paymentRoundingRuleField = value
            End Set
        End Property

        Public Property PaymentRoundingPrecision() As Decimal
            Get
                Return Me.paymentRoundingPrecisionField
            End Get
            Set
                Me.paymentRoundingPrecisionField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. Its only role is to switch the
        ''' PaymentRoundingPrecision element on or off and to report whether that element was
        ''' present on read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PaymentRoundingPrecisionSpecified() As Boolean
            Get
                Return Me.paymentRoundingPrecisionFieldSpecified
            End Get
            Set
                Me.paymentRoundingPrecisionFieldSpecified = value
            End Set
        End Property

        Public Property CashRoundingRule() As String
            Get
                Return Me.cashRoundingRuleField
            End Get
            Set
                Me.cashRoundingRuleField = value
            End Set
        End Property

        Public Property CashRoundingPrecision() As Decimal
            Get
                Return Me.cashRoundingPrecisionField
            End Get
            Set
                Me.cashRoundingPrecisionField = value
            End Set
        End Property

        ''' <summary>
        ''' Controls CashRoundingPrecision in the same way, independently of the payment precision,
        ''' so either one can be sent without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CashRoundingPrecisionSpecified() As Boolean
            Get
                Return Me.cashRoundingPrecisionFieldSpecified
            End Get
            Set
                Me.cashRoundingPrecisionFieldSpecified = value
            End Set
        End Property

        Public Property NetPrices() As Boolean
            Get
                Return Me.netPricesField
            End Get
            Set
                Me.netPricesField = value
            End Set
        End Property

        ''' <summary>
        ''' Controls whether NetPrices appears. Set it True together with NetPrices whenever an
        ''' explicit value must reach the service.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NetPricesSpecified() As Boolean
            Get
                Return Me.netPricesFieldSpecified
            End Get
            Set
                Me.netPricesFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The full configuration returned for one point of sale. It repeats the sales-channel members
    ''' and adds point-of-sale identity, properties, time zone and device identifier, the contractor
    ''' map, user data, organization, catalogs and an upgrade indicator. Member order fixes the
    ''' element sequence, so reordering properties changes the XML produced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgdata")>  _
    Public Class PointOfSaleSalesConfiguration

        Private pointOfSaleIdField As String

        Private pointOfSaleNameField As String

        Private pointOfSaleCountryCodeField As String

        ''' <summary>
        ''' Point-of-sale properties are kept apart from the channel properties below. Nothing
        ''' merges them or settles which one wins when both contain the same key.
        ''' </summary>
        Private pointOfSalePropertiesField() As ClientProperty

        Private pointOfSaleTimeZoneField As String

        Private pointOfSaleDeviceIdField As String

        Private salesChannelIdField As String

        Private salesChannelExternalIdField As String

        Private salesChannelShortNameField As String

        Private salesChannelNameField As String

        Private salesChannelCountryCodeField As String

        Private salesChannelPropertiesField() As ClientProperty

        Private salesChannelTimeZoneField As String

        ''' <summary>
        ''' One PosMapItem per contractor entry. Order is kept as received, and nothing enforces
        ''' unique contractor identifiers.
        ''' </summary>
        Private contractorPosMapField() As PosMapItem

        Private userPolicyField As Boolean

        Private userField As User

        Private organizationDetailField As OrganizationDetail

        Private assignedCatalogsField() As Catalog

        ''' <summary>
        ''' Held as a string rather than a Boolean, so no parsing happens here. Callers decide how
        ''' to interpret the text, and a missing element leaves it Nothing.
        ''' </summary>
        Private forceUpgradeField As String

        Public Property PointOfSaleId() As String
            Get
                Return Me.pointOfSaleIdField
            End Get
            Set
                Me.pointOfSaleIdField = value
            End Set
        End Property

        Public Property PointOfSaleName() As String
            Get
                Return Me.pointOfSaleNameField
            End Get
            Set
                Me.pointOfSaleNameField = value
            End Set
        End Property

        Public Property PointOfSaleCountryCode() As String
            Get
                Return Me.pointOfSaleCountryCodeField
            End Get
            Set
                Me.pointOfSaleCountryCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Naming ClientProperty as the item type matches the declared element type, so the XML is
        ''' the same as for SalesChannelProperties: a wrapper with item elements, and Nothing
        ''' entries skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(GetType(ClientProperty), IsNullable:=false)>  _
        Public Property PointOfSaleProperties() As ClientProperty()
            Get
                Return Me.pointOfSalePropertiesField
            End Get
            Set
                Me.pointOfSalePropertiesField = value
            End Set
        End Property

        Public Property PointOfSaleTimeZone() As String
            Get
                Return Me.pointOfSaleTimeZoneField
            End Get
            Set
                Me.pointOfSaleTimeZoneField = value
            End Set
        End Property

        Public Property PointOfSaleDeviceId() As String
            Get
                Return Me.pointOfSaleDeviceIdField
            End Get
            Set
                Me.pointOfSaleDeviceIdField = value
            End Set
        End Property

        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property

        Public Property SalesChannelExternalId() As String
            Get
                Return Me.salesChannelExternalIdField
            End Get
            Set
                Me.salesChannelExternalIdField = value
            End Set
        End Property

        Public Property SalesChannelShortName() As String
            Get
                Return Me.salesChannelShortNameField
            End Get
            Set
                Me.salesChannelShortNameField = value
            End Set
        End Property

        Public Property SalesChannelName() As String
            Get
                Return Me.salesChannelNameField
            End Get
            Set
                Me.salesChannelNameField = value
            End Set
        End Property

        Public Property SalesChannelCountryCode() As String
            Get
                Return Me.salesChannelCountryCodeField
            End Get
            Set
                Me.salesChannelCountryCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property SalesChannelProperties() As ClientProperty()
            Get
                Return Me.salesChannelPropertiesField
            End Get
            Set
                Me.salesChannelPropertiesField = value
            End Set
        End Property

        Public Property SalesChannelTimeZone() As String
            Get
                Return Me.salesChannelTimeZoneField
            End Get
            Set
                Me.salesChannelTimeZoneField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated ContractorPosMap sibling elements with no wrapper. An empty map sends nothing
        ''' and reads back as Nothing, not as a zero-length array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ContractorPosMap")>  _
        Public Property ContractorPosMap() As PosMapItem()
            Get
                Return Me.contractorPosMapField
            End Get
            Set
                Me.contractorPosMapField = value
            End Set
        End Property

        Public Property UserPolicy() As Boolean
            Get
                Return Me.userPolicyField
            End Get
            Set
                Me.userPolicyField = value
            End Set
        End Property

        Public Property User() As User
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property

        Public Property OrganizationDetail() As OrganizationDetail
            Get
                Return Me.organizationDetailField
            End Get
            Set
                Me.organizationDetailField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("AssignedCatalogs")>  _
        Public Property AssignedCatalogs() As Catalog()
            Get
                Return Me.assignedCatalogsField
            End Get
            Set
                Me.assignedCatalogsField = value
            End Set
        End Property

        ''' <summary>
        ''' ForceUpgrade passes the string through unchanged. Any comparison or flag conversion
        ''' belongs to the caller.
        ''' </summary>
        Public Property ForceUpgrade() As String
            Get
                Return Me.forceUpgradeField
            End Get
            Set
                Me.forceUpgradeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has no members, so it serializes to an empty element. AnonymousType makes it an inline type
    ''' of its message element rather than a named schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Class GetVersionRequest
    End Class

    ''' <summary>
    ''' Version details returned by the service. Major, minor and micro parts are strings, so
    ''' comparing them needs numeric parsing: as text "10" sorts before "9", which would put a newer
    ''' minor version first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Class GetVersionResponse

        Private systemNameField As String

        Private serviceNameField As String

        Private majorVersionField As String

        Private minorVersionField As String

        Private microVersionField As String

        ''' <summary>
        ''' SystemDate has no DataType or Specified flag, so it is a full date-time. If the reply
        ''' leaves it out, it reads as Date.MinValue.
        ''' </summary>
        Private systemDateField As Date

        Private systemVersionField As String

        Private systemBuildNumberField As String

        Public Property SystemName() As String
            Get
                Return Me.systemNameField
            End Get
            Set
                Me.systemNameField = value
            End Set
        End Property

        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set
                Me.serviceNameField = value
            End Set
        End Property

        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = value
            End Set
        End Property

        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = value
            End Set
        End Property

        Public Property MicroVersion() As String
            Get
                Return Me.microVersionField
            End Get
            Set
                Me.microVersionField = value
            End Set
        End Property

        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property

        Public Property SystemVersion() As String
            Get
                Return Me.systemVersionField
            End Get
            Set
                Me.systemVersionField = value
            End Set
        End Property

        Public Property SystemBuildNumber() As String
            Get
                Return Me.systemBuildNumberField
            End Get
            Set
                Me.systemBuildNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Lookup keys for one point-of-sale configuration: a sales-channel short name and a
    ''' point-of-sale name. Either one left Nothing is left out of the request, and this class does
    ''' not check that both are filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Class GetPointOfSaleConfigurationRequest

        Private salesChannelShortNameField As String

        Private pointOfSaleNameField As String

        Public Property SalesChannelShortName() As String
            Get
                Return Me.salesChannelShortNameField
            End Get
            Set
                Me.salesChannelShortNameField = value
            End Set
        End Property

        Public Property PointOfSaleName() As String
            Get
                Return Me.pointOfSaleNameField
            End Get
            Set
                Me.pointOfSaleNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps the single PointOfSaleSalesConfiguration result. If the reply has no such element the
    ''' property stays Nothing, so callers check it before reaching into its nested members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Class GetPointOfSaleConfigurationResponse

        Private pointOfSaleSalesConfigurationField As PointOfSaleSalesConfiguration

        Public Property PointOfSaleSalesConfiguration() As PointOfSaleSalesConfiguration
            Get
                Return Me.pointOfSaleSalesConfigurationField
            End Get
            Set
                Me.pointOfSaleSalesConfigurationField = value
            End Set
        End Property
    End Class
End Namespace
