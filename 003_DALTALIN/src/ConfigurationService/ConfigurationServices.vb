' Describes, as XML-serializable data classes, the data that the configuration service exchanges:
' an abstract Client base with its concrete kinds, plus client groups, identification types,
' addresses and several search-criteria messages. Every property only reads or writes its private
' backing field, so all behaviour comes from System.Xml.Serialization: the attributes fix element
' names, XML namespaces and which subclasses may stand where a Client is expected. Optional
' value-type members are paired with an XmlIgnore'd ...Specified flag that the serializer reads
' when writing and sets when reading. Elements follow property declaration order, with base-class
' members before derived ones, so reordering or renaming properties changes the XML these classes
' read and write.
Imports System.Xml.Serialization

Namespace ConfigurationService

''' <summary>
''' Abstract base of every client kind. XmlSerializer cannot create a Client itself, so a
''' Client-typed member or array element is written with an xsi:type naming the real subclass and
''' read back as that subclass. Each XmlInclude here registers one such subclass. Serializing a
''' Client-typed reference that holds a subclass not listed here fails with an
''' InvalidOperationException.
''' </summary>
<Serializable()> _
<XmlInclude(GetType(IdentificationIssuer))> _
<XmlInclude(GetType(SalesChannel))> _
<XmlInclude(GetType(DestinationCatalog))> _
<XmlInclude(GetType(Organization))> _
<XmlInclude(GetType(Destination))> _
<XmlInclude(GetType(Catalog))> _
<XmlInclude(GetType(SubCatalog))> _
<XmlInclude(GetType(Contractor))> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<XmlType([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public MustInherit Class Client

    ''' <summary>
    ''' These private fields are the whole state of the object. The Serializable attribute lets
    ''' runtime serialization copy them directly, while XmlSerializer works only through the public
    ''' properties.
    ''' </summary>
    Private idField As String
    Private shortNameField As String
    Private nameField As String
    Private timezoneField As String
    ''' <summary>
    ''' If this array is Nothing or empty, no Properties element is written.
    ''' </summary>
    Private propertiesField As ClientProperty()
    ''' <summary>
    ''' Active has no Specified partner, so it is always written, as false when it was never set.
    ''' </summary>
    Private activeField As Boolean
    Private organizationShortNameField As String

    ''' <summary>
    ''' Id is declared first in the base class, so it is the first child element of every client
    ''' kind, whatever the subclass.
    ''' </summary>
    Public Property Id As String
        Get
            Return idField
        End Get
        Set(value As String)
            idField = value
        End Set
    End Property

    Public Property ShortName As String
        Get
            Return shortNameField
        End Get
        Set(value As String)
            shortNameField = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return nameField
        End Get
        Set(value As String)
            nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as free text; nothing here parses or validates it as a time zone.
    ''' </summary>
    Public Property Timezone As String
        Get
            Return timezoneField
        End Get
        Set(value As String)
            timezoneField = value
        End Set
    End Property

    ''' <summary>
    ''' This is a flat array mapping: each ClientProperty becomes its own Properties element
    ''' directly inside the client element, with no wrapping list element. Two entries give two
    ''' sibling Properties elements.
    ''' </summary>
    <XmlElement("Properties")> _
    Public Property Properties As ClientProperty()
        Get
            Return propertiesField
        End Get
        Set(value As ClientProperty())
            propertiesField = value
        End Set
    End Property

    Public Property Active As Boolean
        Get
            Return activeField
        End Get
        Set(value As Boolean)
            activeField = value
        End Set
    End Property

    ''' <summary>
    ''' This is a plain string. No Organization object is held here, and nothing here checks that
    ''' the value matches one.
    ''' </summary>
    Public Property OrganizationShortName As String
        Get
            Return organizationShortNameField
        End Get
        Set(value As String)
            organizationShortNameField = value
        End Set
    End Property

End Class

''' <summary>
''' Unlike the entity classes, this criteria type uses the configurationmsg XML namespace. It
''' carries a Name filter and an optional Active filter.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")> _
Public Class ClientGroupTypeSearchCriteria

    Private nameField As String

    ''' <summary>
    ''' Active is a value type, so it cannot be Nothing; the flag below is the only way to leave it
    ''' out.
    ''' </summary>
    Private activeField As Boolean

    ''' <summary>
    ''' If Active is set to True but ActiveSpecified stays False, no Active element is sent at all.
    ''' Set both to filter on the value.
    ''' </summary>
    Private activeFieldSpecified As Boolean

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Whenever ActiveSpecified is False, the getter returns False both for an absent element and
    ''' for an element explicitly set to false.
    ''' </summary>
    Public Property Active() As Boolean
        Get
            Return Me.activeField
        End Get
        Set(value As Boolean)
            Me.activeField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it by the name pattern
    ''' MemberSpecified, checks it before writing Active, and sets it to True after reading an
    ''' Active element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ActiveSpecified() As Boolean
        Get
            Return Me.activeFieldSpecified
        End Get
        Set(value As Boolean)
            Me.activeFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' All three filters are strings. A Nothing value simply omits its element, so no Specified flags
''' are needed here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")> _
Public Class ClientGroupSearchCriteria

    ''' <summary>
    ''' A Nothing Name writes no element, while an empty string writes an empty Name element; a
    ''' reader can tell these two cases apart.
    ''' </summary>
    Private nameField As String

    Private infoField As String

    Private typeField As String

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property Info() As String
        Get
            Return Me.infoField
        End Get
        Set(value As String)
            Me.infoField = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set(value As String)
            Me.typeField = value
        End Set
    End Property
End Class

''' <summary>
''' ClientGroup is not part of the Client hierarchy, so it is not covered by Client's XmlInclude
''' list. It refers to its group type only through the ClientGroupTypeId string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class ClientGroup

    Private idField As String

    Private nameField As String

    Private infoField As String

    ''' <summary>
    ''' This is a string reference to a group type id; no type object is loaded or checked here.
    ''' </summary>
    Private clientGroupTypeIdField As String

    ''' <summary>
    ''' The brackets escape the keyword Property so it can serve as a type name. This array holds
    ''' [Property] items, while Client.Properties holds ClientProperty items, even though both write
    ''' elements named Properties.
    ''' </summary>
    Private propertiesField() As [Property]

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(value As String)
            Me.idField = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property

    Public Property Info() As String
        Get
            Return Me.infoField
        End Get
        Set(value As String)
            Me.infoField = value
        End Set
    End Property

    Public Property ClientGroupTypeId() As String
        Get
            Return Me.clientGroupTypeIdField
        End Get
        Set(value As String)
            Me.clientGroupTypeIdField = value
        End Set
    End Property

    ''' <summary>
    ''' Like Client.Properties, each entry becomes a repeated Properties element with no container
    ''' element around it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Properties")> _
    Public Property Properties() As [Property]()
        Get
            Return Me.propertiesField
        End Get
        Set(value As [Property]())
            Me.propertiesField = value
        End Set
    End Property
End Class

''' <summary>
''' Carries a single Name filter, which is omitted from the XML while it is Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")> _
Public Class IdentificationTypeSearchCriteria

    Private nameField As String

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property
End Class

''' <summary>
''' Id and Name are always-optional strings. The two Booleans each have three states on the wire:
''' absent, false, or true.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class IdentificationType

    Private idField As String

    Private nameField As String

    ''' <summary>
    ''' Each LocalizedText entry is written as its own Description element, in array order.
    ''' </summary>
    Private descriptionField() As LocalizedText

    ''' <summary>
    ''' Because of its Specified partner, a deserialized False here may mean the element was absent.
    ''' Check AllContractorsSpecified before acting on it.
    ''' </summary>
    Private allContractorsField As Boolean

    ''' <summary>
    ''' Set this to True together with AllContractors to send the value. If it stays False, even
    ''' AllContractors = True is dropped.
    ''' </summary>
    Private allContractorsFieldSpecified As Boolean

    ''' <summary>
    ''' Follows the same three-state rule as AllContractors: the value is only written when
    ''' AllIssuersSpecified is True.
    ''' </summary>
    Private allIssuersField As Boolean

    Private allIssuersFieldSpecified As Boolean

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(value As String)
            Me.idField = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Description")> _
    Public Property Description() As LocalizedText()
        Get
            Return Me.descriptionField
        End Get
        Set(value As LocalizedText())
            Me.descriptionField = value
        End Set
    End Property

    Public Property AllContractors() As Boolean
        Get
            Return Me.allContractorsField
        End Get
        Set(value As Boolean)
            Me.allContractorsField = value
        End Set
    End Property

    ''' <summary>
    ''' This flag is excluded from the XML by XmlIgnore; it is read and written by the serializer as
    ''' described for ActiveSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AllContractorsSpecified() As Boolean
        Get
            Return Me.allContractorsFieldSpecified
        End Get
        Set(value As Boolean)
            Me.allContractorsFieldSpecified = value
        End Set
    End Property

    Public Property AllIssuers() As Boolean
        Get
            Return Me.allIssuersField
        End Get
        Set(value As Boolean)
            Me.allIssuersField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AllIssuersSpecified() As Boolean
        Get
            Return Me.allIssuersFieldSpecified
        End Get
        Set(value As Boolean)
            Me.allIssuersFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Criteria for plugins, made of two string id filters and an optional plugin type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")> _
Public Class PluginSearchCriteria

    ''' <summary>
    ''' ContractorId and DestinationId are independent strings. Either one, both or neither may be
    ''' sent, since each is omitted while Nothing.
    ''' </summary>
    Private contractorIdField As String

    Private destinationIdField As String

    ''' <summary>
    ''' This enum filter defaults to the enum's zero value and only reaches the XML when
    ''' PluginTypeSpecified is True. Assigning PluginType alone does not send it.
    ''' </summary>
    Private pluginTypeField As PluginTypeEnum

    Private pluginTypeFieldSpecified As Boolean

    Public Property ContractorId() As String
        Get
            Return Me.contractorIdField
        End Get
        Set(value As String)
            Me.contractorIdField = value
        End Set
    End Property

    Public Property DestinationId() As String
        Get
            Return Me.destinationIdField
        End Get
        Set(value As String)
            Me.destinationIdField = value
        End Set
    End Property

    Public Property PluginType() As PluginTypeEnum
        Get
            Return Me.pluginTypeField
        End Get
        Set(value As PluginTypeEnum)
            Me.pluginTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' After deserialization this is True only if a PluginType element was present. Use it to tell
    ''' "no filter" apart from a filter equal to the default member.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PluginTypeSpecified() As Boolean
        Get
            Return Me.pluginTypeFieldSpecified
        End Get
        Set(value As Boolean)
            Me.pluginTypeFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Holds several SalesChannel objects, each a Client subclass, together with one sharing mode. Like
''' the other criteria types, it uses the configurationmsg namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")> _
Public Class SalesChannelSharingInfo

    ''' <summary>
    ''' Each channel is written as a repeated SalesChannels element carrying the SalesChannel
    ''' members, base members first.
    ''' </summary>
    Private salesChannelsField() As SalesChannel

    ''' <summary>
    ''' There is no Specified partner, so SharingType is always written, as the zero value when
    ''' never assigned. XmlSerializer throws when asked to write a value that matches no declared
    ''' member.
    ''' </summary>
    Private sharingTypeField As SalesChannelSharingTypeEnum

    <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> _
    Public Property SalesChannels() As SalesChannel()
        Get
            Return Me.salesChannelsField
        End Get
        Set(value As SalesChannel())
            Me.salesChannelsField = value
        End Set
    End Property

    Public Property SharingType() As SalesChannelSharingTypeEnum
        Get
            Return Me.sharingTypeField
        End Get
        Set(value As SalesChannelSharingTypeEnum)
            Me.sharingTypeField = value
        End Set
    End Property
End Class

''' <summary>
''' A concrete client kind. Its element holds the Client members first, then CountryCode if flagged,
''' then ExternalId. For example, with CountryCodeSpecified False and ExternalId Nothing, only the
''' inherited members appear.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class SalesChannel
    Inherits Client

    ''' <summary>
    ''' CountryCode is only written when CountryCodeSpecified is True; otherwise it keeps its
    ''' default and stays out of the XML.
    ''' </summary>
    Private countryCodeField As CountryCodeEnum

    Private countryCodeFieldSpecified As Boolean

    ''' <summary>
    ''' ExternalId is declared separately in each subclass rather than in Client. It therefore
    ''' follows the inherited members in the XML and cannot be read through a Client-typed
    ''' reference.
    ''' </summary>
    Private externalIdField As String

    Public Property CountryCode() As CountryCodeEnum
        Get
            Return Me.countryCodeField
        End Get
        Set(value As CountryCodeEnum)
            Me.countryCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' This flag controls whether CountryCode is written, and the serializer sets it when
    ''' CountryCode is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CountryCodeSpecified() As Boolean
        Get
            Return Me.countryCodeFieldSpecified
        End Get
        Set(value As Boolean)
            Me.countryCodeFieldSpecified = value
        End Set
    End Property

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property
End Class

''' <summary>
''' The smallest client kind: it adds only ExternalId after the inherited Client members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class IdentificationIssuer
    Inherits Client

    Private externalIdField As String

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds ExternalId and DestinationId after the inherited Client members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class DestinationCatalog
    Inherits Client

    Private externalIdField As String

    ''' <summary>
    ''' Links to a destination only by its id string; no Destination object is held.
    ''' </summary>
    Private destinationIdField As String

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property

    Public Property DestinationId() As String
        Get
            Return Me.destinationIdField
        End Get
        Set(value As String)
            Me.destinationIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds external and parent ids and two invitation flags to the Client members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class Organization
    Inherits Client

    Private externalIdField As String

    ''' <summary>
    ''' Holds the parent organization's Id as a string; a Nothing value writes no element.
    ''' </summary>
    Private parentOrganizationIdField As String

    ''' <summary>
    ''' Both invitation flags have no Specified partner, so they are always written, as false by
    ''' default.
    ''' </summary>
    Private sendsCatalogInvitationsField As Boolean

    Private receivesCatalogInvitationsField As Boolean

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property

    Public Property ParentOrganizationId() As String
        Get
            Return Me.parentOrganizationIdField
        End Get
        Set(value As String)
            Me.parentOrganizationIdField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer uses the property name as the element name, so these two are written as
    ''' lowercase sendsCatalogInvitations and receivesCatalogInvitations. Renaming them to Pascal
    ''' case would change those element names, and existing XML would no longer bind to them.
    ''' </summary>
    Public Property sendsCatalogInvitations() As Boolean
        Get
            Return Me.sendsCatalogInvitationsField
        End Get
        Set(value As Boolean)
            Me.sendsCatalogInvitationsField = value
        End Set
    End Property

    Public Property receivesCatalogInvitations() As Boolean
        Get
            Return Me.receivesCatalogInvitationsField
        End Get
        Set(value As Boolean)
            Me.receivesCatalogInvitationsField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds an external id, one default language and a list of supported languages to the Client
''' members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class Destination
    Inherits Client

    Private externalIdField As String

    ''' <summary>
    ''' This has no Specified partner, so a language code is always written, as the enum's zero
    ''' value when never set.
    ''' </summary>
    Private defaultLanguageCodeField As LanguageCodeEnum

    Private supportedLanguagesField() As LanguageCodeEnum

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property

    Public Property DefaultLanguageCode() As LanguageCodeEnum
        Get
            Return Me.defaultLanguageCodeField
        End Get
        Set(value As LanguageCodeEnum)
            Me.defaultLanguageCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' Each enum value is written as its own SupportedLanguages element containing the member's
    ''' text. A Nothing array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SupportedLanguages")> _
    Public Property SupportedLanguages() As LanguageCodeEnum()
        Get
            Return Me.supportedLanguagesField
        End Get
        Set(value As LanguageCodeEnum())
            Me.supportedLanguagesField = value
        End Set
    End Property
End Class

''' <summary>
''' Catalog is both a Client subclass and the base of SubCatalog. Its own XmlInclude lets a
''' Catalog-typed reference carry a SubCatalog, just as Client's list does for Client-typed
''' references.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubCatalog))> _
Public Class Catalog
    Inherits Client

    ''' <summary>
    ''' All seven fields are strings, so each is optional on the wire and disappears from the XML
    ''' while Nothing.
    ''' </summary>
    Private externalIdField As String

    Private cashDeskIdField As String

    Private webserviceLoginNameField As String

    Private webservicePasswordField As String

    ''' <summary>
    ''' Refers to a contractor by id only; no Contractor object is held.
    ''' </summary>
    Private contractorIdField As String

    ''' <summary>
    ''' These two ids are set and serialized independently; nothing in this class keeps them
    ''' consistent with each other.
    ''' </summary>
    Private accessConfigBundleSystemIdField As String

    Private accessConfigBundleIdField As String

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property

    Public Property CashDeskId() As String
        Get
            Return Me.cashDeskIdField
        End Get
        Set(value As String)
            Me.cashDeskIdField = value
        End Set
    End Property

    Public Property WebserviceLoginName() As String
        Get
            Return Me.webserviceLoginNameField
        End Get
        Set(value As String)
            Me.webserviceLoginNameField = value
        End Set
    End Property

    Public Property WebservicePassword() As String
        Get
            Return Me.webservicePasswordField
        End Get
        Set(value As String)
            Me.webservicePasswordField = value
        End Set
    End Property

    Public Property ContractorId() As String
        Get
            Return Me.contractorIdField
        End Get
        Set(value As String)
            Me.contractorIdField = value
        End Set
    End Property

    Public Property AccessConfigBundleSystemId() As String
        Get
            Return Me.accessConfigBundleSystemIdField
        End Get
        Set(value As String)
            Me.accessConfigBundleSystemIdField = value
        End Set
    End Property

    Public Property AccessConfigBundleId() As String
        Get
            Return Me.accessConfigBundleIdField
        End Get
        Set(value As String)
            Me.accessConfigBundleIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Inherits through two levels, so its XML holds the Client members, then the Catalog members, then
''' MasterCatalogId. It is listed in both Client's and Catalog's XmlInclude lists.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class SubCatalog
    Inherits Catalog

    ''' <summary>
    ''' Names another catalog by its Id string; this object holds no reference to that catalog.
    ''' </summary>
    Private masterCatalogIdField As String

    Public Property MasterCatalogId() As String
        Get
            Return Me.masterCatalogIdField
        End Get
        Set(value As String)
            Me.masterCatalogIdField = value
        End Set
    End Property
End Class

''' <summary>
''' The largest client kind. It mixes strings, localized text arrays, nested objects and flags.
''' DefaultLanguageCode, UsesReferenceSystemForCatalogImport and SecondarySystemBookingEnabled have
''' no Specified partner and are always written. The other value-type members are only written when
''' their flag is True.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class Contractor
    Inherits Client

    Private externalIdField As String

    ''' <summary>
    ''' ContractorName and ContractorDescription each expand into repeated elements of the same
    ''' name, one per LocalizedText.
    ''' </summary>
    Private contractorNameField() As LocalizedText

    Private contractorDescriptionField() As LocalizedText

    Private companyIdField As String

    ''' <summary>
    ''' This is always serialized, unlike DefaultCurrencyCode and DefaultCalculationRule, which
    ''' depend on their Specified flags.
    ''' </summary>
    Private defaultLanguageCodeField As LanguageCodeEnum

    Private defaultCurrencyCodeField As CurrencyCodeEnum

    ''' <summary>
    ''' Must be True for DefaultCurrencyCode to be sent. After reading, it shows whether the element
    ''' was present.
    ''' </summary>
    Private defaultCurrencyCodeFieldSpecified As Boolean

    Private defaultCalculationRuleField As CalculationCodeEnum

    ''' <summary>
    ''' Controls DefaultCalculationRule in the same way that DefaultCurrencyCodeSpecified controls
    ''' the currency.
    ''' </summary>
    Private defaultCalculationRuleFieldSpecified As Boolean

    Private supportedLanguagesField() As LanguageCodeEnum

    ''' <summary>
    ''' Both string arrays map flat: each string becomes its own SupportedChipTypes or
    ''' SupportedFlexspaceManufacturers element.
    ''' </summary>
    Private supportedChipTypesField() As String

    Private supportedFlexspaceManufacturersField() As String

    ''' <summary>
    ''' Addresses are nested Address elements in array order; their Position values are carried as
    ''' data and do not affect that order.
    ''' </summary>
    Private addressesField() As Address

    Private roundingRulesField() As RoundingRule

    ''' <summary>
    ''' Each season is a separate nested element; a Nothing season writes no element.
    ''' </summary>
    Private currentSeasonField As Season

    Private nextSeasonField As Season

    Private locationDescriptorsField() As LocationDescriptor

    ''' <summary>
    ''' This is a different member from the inherited Id. Both are plain strings, and this class
    ''' does not relate them.
    ''' </summary>
    Private contractorIdField As String

    Private xmppLoginDataField As XmppLoginData

    ''' <summary>
    ''' The three ContractorSystem slots share one type and are told apart only by their element
    ''' names: ContractorSystem, ReferenceSystem and SecondarySystem.
    ''' </summary>
    Private contractorSystemField As ContractorSystem

    Private referenceSystemField As ContractorSystem

    Private secondarySystemField As ContractorSystem

    ''' <summary>
    ''' These two Booleans have no Specified flag and are always written, as false by default.
    ''' </summary>
    Private usesReferenceSystemForCatalogImportField As Boolean

    Private secondarySystemBookingEnabledField As Boolean

    ''' <summary>
    ''' This flag and the following two use Specified partners, so each can be absent, false or true
    ''' on the wire.
    ''' </summary>
    Private usesConsumptionCheckTimerField As Boolean

    Private usesConsumptionCheckTimerFieldSpecified As Boolean

    Private usesUntransferredCancelationsTimerField As Boolean

    Private usesUntransferredCancelationsTimerFieldSpecified As Boolean

    ''' <summary>
    ''' Date is a value type that starts at Date.MinValue. Only the Specified flag separates "not
    ''' sent" from a real date: with the flag False, even an assigned date is not written.
    ''' </summary>
    Private minimumOrderDateForSalesTransactionTransferField As Date

    Private minimumOrderDateForSalesTransactionTransferFieldSpecified As Boolean

    Private createPermissionRequiredForContractorSystemField As Boolean

    Private createPermissionRequiredForContractorSystemFieldSpecified As Boolean

    Public Property ExternalId() As String
        Get
            Return Me.externalIdField
        End Get
        Set(value As String)
            Me.externalIdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContractorName")> _
    Public Property ContractorName() As LocalizedText()
        Get
            Return Me.contractorNameField
        End Get
        Set(value As LocalizedText())
            Me.contractorNameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContractorDescription")> _
    Public Property ContractorDescription() As LocalizedText()
        Get
            Return Me.contractorDescriptionField
        End Get
        Set(value As LocalizedText())
            Me.contractorDescriptionField = value
        End Set
    End Property

    Public Property CompanyId() As String
        Get
            Return Me.companyIdField
        End Get
        Set(value As String)
            Me.companyIdField = value
        End Set
    End Property

    Public Property DefaultLanguageCode() As LanguageCodeEnum
        Get
            Return Me.defaultLanguageCodeField
        End Get
        Set(value As LanguageCodeEnum)
            Me.defaultLanguageCodeField = value
        End Set
    End Property

    Public Property DefaultCurrencyCode() As CurrencyCodeEnum
        Get
            Return Me.defaultCurrencyCodeField
        End Get
        Set(value As CurrencyCodeEnum)
            Me.defaultCurrencyCodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DefaultCurrencyCodeSpecified() As Boolean
        Get
            Return Me.defaultCurrencyCodeFieldSpecified
        End Get
        Set(value As Boolean)
            Me.defaultCurrencyCodeFieldSpecified = value
        End Set
    End Property

    Public Property DefaultCalculationRule() As CalculationCodeEnum
        Get
            Return Me.defaultCalculationRuleField
        End Get
        Set(value As CalculationCodeEnum)
            Me.defaultCalculationRuleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DefaultCalculationRuleSpecified() As Boolean
        Get
            Return Me.defaultCalculationRuleFieldSpecified
        End Get
        Set(value As Boolean)
            Me.defaultCalculationRuleFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SupportedLanguages")> _
    Public Property SupportedLanguages() As LanguageCodeEnum()
        Get
            Return Me.supportedLanguagesField
        End Get
        Set(value As LanguageCodeEnum())
            Me.supportedLanguagesField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SupportedChipTypes")> _
    Public Property SupportedChipTypes() As String()
        Get
            Return Me.supportedChipTypesField
        End Get
        Set(value As String())
            Me.supportedChipTypesField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SupportedFlexspaceManufacturers")> _
    Public Property SupportedFlexspaceManufacturers() As String()
        Get
            Return Me.supportedFlexspaceManufacturersField
        End Get
        Set(value As String())
            Me.supportedFlexspaceManufacturersField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Addresses")> _
    Public Property Addresses() As Address()
        Get
            Return Me.addressesField
        End Get
        Set(value As Address())
            Me.addressesField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RoundingRules")> _
    Public Property RoundingRules() As RoundingRule()
        Get
            Return Me.roundingRulesField
        End Get
        Set(value As RoundingRule())
            Me.roundingRulesField = value
        End Set
    End Property

    Public Property CurrentSeason() As Season
        Get
            Return Me.currentSeasonField
        End Get
        Set(value As Season)
            Me.currentSeasonField = value
        End Set
    End Property

    Public Property NextSeason() As Season
        Get
            Return Me.nextSeasonField
        End Get
        Set(value As Season)
            Me.nextSeasonField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LocationDescriptors")> _
    Public Property LocationDescriptors() As LocationDescriptor()
        Get
            Return Me.locationDescriptorsField
        End Get
        Set(value As LocationDescriptor())
            Me.locationDescriptorsField = value
        End Set
    End Property

    Public Property ContractorId() As String
        Get
            Return Me.contractorIdField
        End Get
        Set(value As String)
            Me.contractorIdField = value
        End Set
    End Property

    Public Property XmppLoginData() As XmppLoginData
        Get
            Return Me.xmppLoginDataField
        End Get
        Set(value As XmppLoginData)
            Me.xmppLoginDataField = value
        End Set
    End Property

    Public Property ContractorSystem() As ContractorSystem
        Get
            Return Me.contractorSystemField
        End Get
        Set(value As ContractorSystem)
            Me.contractorSystemField = value
        End Set
    End Property

    Public Property ReferenceSystem() As ContractorSystem
        Get
            Return Me.referenceSystemField
        End Get
        Set(value As ContractorSystem)
            Me.referenceSystemField = value
        End Set
    End Property

    Public Property SecondarySystem() As ContractorSystem
        Get
            Return Me.secondarySystemField
        End Get
        Set(value As ContractorSystem)
            Me.secondarySystemField = value
        End Set
    End Property

    Public Property UsesReferenceSystemForCatalogImport() As Boolean
        Get
            Return Me.usesReferenceSystemForCatalogImportField
        End Get
        Set(value As Boolean)
            Me.usesReferenceSystemForCatalogImportField = value
        End Set
    End Property

    Public Property SecondarySystemBookingEnabled() As Boolean
        Get
            Return Me.secondarySystemBookingEnabledField
        End Get
        Set(value As Boolean)
            Me.secondarySystemBookingEnabledField = value
        End Set
    End Property

    Public Property UsesConsumptionCheckTimer() As Boolean
        Get
            Return Me.usesConsumptionCheckTimerField
        End Get
        Set(value As Boolean)
            Me.usesConsumptionCheckTimerField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UsesConsumptionCheckTimerSpecified() As Boolean
        Get
            Return Me.usesConsumptionCheckTimerFieldSpecified
        End Get
        Set(value As Boolean)
            Me.usesConsumptionCheckTimerFieldSpecified = value
        End Set
    End Property

    Public Property UsesUntransferredCancelationsTimer() As Boolean
        Get
            Return Me.usesUntransferredCancelationsTimerField
        End Get
        Set(value As Boolean)
            Me.usesUntransferredCancelationsTimerField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property UsesUntransferredCancelationsTimerSpecified() As Boolean
        Get
            Return Me.usesUntransferredCancelationsTimerFieldSpecified
        End Get
        Set(value As Boolean)
            Me.usesUntransferredCancelationsTimerFieldSpecified = value
        End Set
    End Property

    Public Property MinimumOrderDateForSalesTransactionTransfer() As Date
        Get
            Return Me.minimumOrderDateForSalesTransactionTransferField
        End Get
        Set(value As Date)
            Me.minimumOrderDateForSalesTransactionTransferField = value
        End Set
    End Property

    ''' <summary>
    ''' After deserialization this is True only when the element was present, so read it before
    ''' trusting MinimumOrderDateForSalesTransactionTransfer.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MinimumOrderDateForSalesTransactionTransferSpecified() As Boolean
        Get
            Return Me.minimumOrderDateForSalesTransactionTransferFieldSpecified
        End Get
        Set(value As Boolean)
            Me.minimumOrderDateForSalesTransactionTransferFieldSpecified = value
        End Set
    End Property

    Public Property CreatePermissionRequiredForContractorSystem() As Boolean
        Get
            Return Me.createPermissionRequiredForContractorSystemField
        End Get
        Set(value As Boolean)
            Me.createPermissionRequiredForContractorSystemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CreatePermissionRequiredForContractorSystemSpecified() As Boolean
        Get
            Return Me.createPermissionRequiredForContractorSystemFieldSpecified
        End Get
        Set(value As Boolean)
            Me.createPermissionRequiredForContractorSystemFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' A standalone address record, used by Contractor.Addresses and not derived from Client.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")> _
Public Class Address

    Private idField As String

    ''' <summary>
    ''' Position has no Specified partner, so it is always written, as 0 when never set. Nothing
    ''' here keeps positions unique or in sequence.
    ''' </summary>
    Private positionField As Long

    ''' <summary>
    ''' The four address lines, City, ZipCode and RegionName are optional strings, each omitted from
    ''' the XML while Nothing.
    ''' </summary>
    Private address1stLineField As String

    Private address2ndLineField As String

    Private address3rdLineField As String

    Private address4thLineField As String

    Private cityField As String

    Private zipCodeField As String

    ''' <summary>
    ''' CountryCode is only written when CountryCodeSpecified is True; otherwise the element is left
    ''' out even though the field holds a default value.
    ''' </summary>
    Private countryCodeField As CountryCodeEnum

    Private countryCodeFieldSpecified As Boolean

    Private regionNameField As String

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(value As String)
            Me.idField = value
        End Set
    End Property

    Public Property Position() As Long
        Get
            Return Me.positionField
        End Get
        Set(value As Long)
            Me.positionField = value
        End Set
    End Property

    Public Property Address1stLine() As String
        Get
            Return Me.address1stLineField
        End Get
        Set(value As String)
            Me.address1stLineField = value
        End Set
    End Property

    Public Property Address2ndLine() As String
        Get
            Return Me.address2ndLineField
        End Get
        Set(value As String)
            Me.address2ndLineField = value
        End Set
    End Property

    Public Property Address3rdLine() As String
        Get
            Return Me.address3rdLineField
        End Get
        Set(value As String)
            Me.address3rdLineField = value
        End Set
    End Property

    Public Property Address4thLine() As String
        Get
            Return Me.address4thLineField
        End Get
        Set(value As String)
            Me.address4thLineField = value
        End Set
    End Property

    Public Property City() As String
        Get
            Return Me.cityField
        End Get
        Set(value As String)
            Me.cityField = value
        End Set
    End Property

    Public Property ZipCode() As String
        Get
            Return Me.zipCodeField
        End Get
        Set(value As String)
            Me.zipCodeField = value
        End Set
    End Property

    Public Property CountryCode() As CountryCodeEnum
        Get
            Return Me.countryCodeField
        End Get
        Set(value As CountryCodeEnum)
            Me.countryCodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CountryCodeSpecified() As Boolean
        Get
            Return Me.countryCodeFieldSpecified
        End Get
        Set(value As Boolean)
            Me.countryCodeFieldSpecified = value
        End Set
    End Property

    Public Property RegionName() As String
        Get
            Return Me.regionNameField
        End Get
        Set(value As String)
            Me.regionNameField = value
        End Set
    End Property
End Class

End Namespace
