' Declares the data classes that XmlSerializer reads and writes for the configuration service's
' messages: currency rounding rules, seasons, location descriptors, XMPP and contractor-system
' connection settings, users and user search criteria, sales-channel assignments, catalog
' payloads, plugin records and a hierarchy of scheduled timers. Every property simply passes a
' private field through, with no checks, copying or conversion, so the serialization attributes
' carry all of the XML mapping. Optional value-typed members pair a value with an XmlIgnore'd
' Specified flag, which the serializer reads when writing and sets when reading. Abstract timer
' and location bases list their subclasses with XmlInclude, so a value declared as the base can
' travel as a concrete subtype tagged with xsi:type.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ConfigurationService
    ''' <summary>
    ''' Rounding settings for one currency. Of its value-typed members only CurrencyCode has no
    ''' Specified companion, so it is always written, even when left at the enum's zero member.
    ''' RoundingRule1, RoundingPrecision, DigitsAfterDecimalPoint, FractionalUnit and
    ''' ForeignCurrencyIndex reach the XML only when their flags are True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class RoundingRule
        
        ''' <summary>
        ''' Required: with no flag, an instance that never had CurrencyCode assigned still sends the
        ''' enum member whose value is zero.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Stored and exposed as RoundingRule1, but its XML element is RoundingRule because of the
        ''' attribute on the property.
        ''' </summary>
        Private roundingRule1Field As RoundingRuleEnum
        
        ''' <summary>
        ''' Gate for RoundingRule1. While it is False the element is left out of the XML. After
        ''' reading, it is True only if the element was present, so a False flag next to a zero
        ''' value means "absent", not the enum's first member.
        ''' </summary>
        Private roundingRule1FieldSpecified As Boolean
        
        ''' <summary>
        ''' Decimal holds the precision exactly, so a value such as 0.05 is written as 0.05 with no
        ''' binary floating-point drift.
        ''' </summary>
        Private roundingPrecisionField As Decimal
        
        Private roundingPrecisionFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference type, so it needs no flag: a Nothing value makes the serializer omit the
        ''' element entirely.
        ''' </summary>
        Private currencyField As String
        
        Private fractionalCurrencyField As String
        
        ''' <summary>
        ''' Optional through DigitsAfterDecimalPointSpecified. A reader that skips the flag cannot
        ''' tell "zero digits" from "not sent".
        ''' </summary>
        Private digitsAfterDecimalPointField As Integer
        
        Private digitsAfterDecimalPointFieldSpecified As Boolean
        
        Private fractionalUnitField As Integer
        
        Private fractionalUnitFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unsigned 64-bit, mapped to xs:unsignedLong. It cannot go negative and accepts values
        ''' above Long.MaxValue.
        ''' </summary>
        Private foreignCurrencyIndexField As ULong
        
        Private foreignCurrencyIndexFieldSpecified As Boolean
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The string here fixes the element name. Renaming the property leaves the XML unchanged,
        ''' but editing this string changes what is sent and expected.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RoundingRule")>  _
        Public Property RoundingRule1() As RoundingRuleEnum
            Get
                Return Me.roundingRule1Field
            End Get
            Set
                Me.roundingRule1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it by the pattern
        ''' property name plus "Specified", so this name must stay exactly RoundingRule1Specified
        ''' for the gating to keep working.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RoundingRule1Specified() As Boolean
            Get
                Return Me.roundingRule1FieldSpecified
            End Get
            Set
                Me.roundingRule1FieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when RoundingPrecisionSpecified is True. Callers must set both to send a
        ''' precision.
        ''' </summary>
        Public Property RoundingPrecision() As Decimal
            Get
                Return Me.roundingPrecisionField
            End Get
            Set
                Me.roundingPrecisionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RoundingPrecisionSpecified() As Boolean
            Get
                Return Me.roundingPrecisionFieldSpecified
            End Get
            Set
                Me.roundingPrecisionFieldSpecified = value
            End Set
        End Property
        
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property FractionalCurrency() As String
            Get
                Return Me.fractionalCurrencyField
            End Get
            Set
                Me.fractionalCurrencyField = value
            End Set
        End Property
        
        Public Property DigitsAfterDecimalPoint() As Integer
            Get
                Return Me.digitsAfterDecimalPointField
            End Get
            Set
                Me.digitsAfterDecimalPointField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DigitsAfterDecimalPointSpecified() As Boolean
            Get
                Return Me.digitsAfterDecimalPointFieldSpecified
            End Get
            Set
                Me.digitsAfterDecimalPointFieldSpecified = value
            End Set
        End Property
        
        Public Property FractionalUnit() As Integer
            Get
                Return Me.fractionalUnitField
            End Get
            Set
                Me.fractionalUnitField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FractionalUnitSpecified() As Boolean
            Get
                Return Me.fractionalUnitFieldSpecified
            End Get
            Set
                Me.fractionalUnitFieldSpecified = value
            End Set
        End Property
        
        Public Property ForeignCurrencyIndex() As ULong
            Get
                Return Me.foreignCurrencyIndexField
            End Get
            Set
                Me.foreignCurrencyIndexField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ForeignCurrencyIndexSpecified() As Boolean
            Get
                Return Me.foreignCurrencyIndexFieldSpecified
            End Get
            Set
                Me.foreignCurrencyIndexFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A start/end date pair declared in the common-data schema namespace, not the
    ''' configuration-data namespace most classes here use. Neither date has a Specified flag, so
    ''' both are always written, and an unset one goes out as Date.MinValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Public Class Season
        
        ''' <summary>
        ''' Mapped to xs:dateTime. Nothing here compares the two dates, so an end before the start
        ''' passes through unchanged.
        ''' </summary>
        Private startDateField As Date
        
        Private endDateField As Date
        
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for locations; it cannot be created directly. Its three XmlInclude entries let
    ''' a value declared as LocationDescriptor be written and read as GateDescriptor,
    ''' CheckpointDescriptor or AreaDescriptor, identified by xsi:type. An instance of a subclass
    ''' missing from this list makes the serializer fail where the base type is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GateDescriptor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CheckpointDescriptor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AreaDescriptor)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public MustInherit Class LocationDescriptor
        
        ''' <summary>
        ''' Id and ExternalId are separate strings. Each is omitted from the XML when Nothing, and
        ''' neither is checked for uniqueness or format here.
        ''' </summary>
        Private idField As String
        
        Private externalIdField As String
        
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' Optional: SystemOnline is written only when SystemOnlineSpecified is True, so False is
        ''' sent only on purpose.
        ''' </summary>
        Private systemOnlineField As Boolean
        
        Private systemOnlineFieldSpecified As Boolean
        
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
        
        ''' <summary>
        ''' Each array entry becomes its own Name element placed directly inside the descriptor,
        ''' with no wrapper element. A Nothing array and an empty one both write no Name elements at
        ''' all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Name")>  _
        Public Property Name() As LocalizedText()
            Get
                ' Returns the stored array itself, so a caller that changes its entries changes
                ' this object's data.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Description")>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property SystemOnline() As Boolean
            Get
                Return Me.systemOnlineField
            End Get
            Set
                Me.systemOnlineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SystemOnlineSpecified() As Boolean
            Get
                Return Me.systemOnlineFieldSpecified
            End Get
            Set
                Me.systemOnlineFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Login settings for an XMPP connection: account name, password, resource, server name, server
    ''' host and port. The server name and the host are kept as separate strings, so the host
    ''' contacted need not equal the server name. Every string is omitted when Nothing; only the
    ''' port uses a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class XmppLoginData
        
        Private loginNameField As String
        
        Private passwordField As String
        
        Private resourceField As String
        
        Private serverNameField As String
        
        Private serverHostField As String
        
        ''' <summary>
        ''' The default 0 and an unset port look the same unless ServerPortSpecified is checked. For
        ''' example, setting ServerPort to 5222 without setting the flag to True drops the port from
        ''' the message.
        ''' </summary>
        Private serverPortField As Integer
        
        Private serverPortFieldSpecified As Boolean
        
        Public Property LoginName() As String
            Get
                Return Me.loginNameField
            End Get
            Set
                Me.loginNameField = value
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
        
        Public Property Resource() As String
            Get
                Return Me.resourceField
            End Get
            Set
                Me.resourceField = value
            End Set
        End Property
        
        Public Property ServerName() As String
            Get
                Return Me.serverNameField
            End Get
            Set
                Me.serverNameField = value
            End Set
        End Property
        
        Public Property ServerHost() As String
            Get
                Return Me.serverHostField
            End Get
            Set
                Me.serverHostField = value
            End Set
        End Property
        
        Public Property ServerPort() As Integer
            Get
                Return Me.serverPortField
            End Get
            Set
                Me.serverPortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ServerPortSpecified() As Boolean
            Get
                Return Me.serverPortFieldSpecified
            End Get
            Set
                Me.serverPortFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Connection details for a contractor's system. Its contact point is one Item string whose
    ''' element name is picked at run time: ItemElementName decides whether it is written as
    ''' SystemEmail or SystemUrl, and on reading the serializer sets ItemElementName from whichever
    ''' element it found. Implementation has no flag and is always sent; ImplementationSubType is
    ''' optional.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class ContractorSystem
        
        ''' <summary>
        ''' A single storage slot for both choices, so at most one of SystemEmail or SystemUrl can
        ''' appear for one instance.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' Must be set together with Item before writing. Left at its default, it selects whichever
        ''' ItemChoiceType member has the value zero, which may not be the element intended.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        Private authenticationString1Field As String
        
        Private authenticationString2Field As String
        
        Private systemUserNameField As String
        
        Private systemPasswordField As String
        
        Private systemVersionField As String
        
        ''' <summary>
        ''' Required enum: always written, even when never assigned.
        ''' </summary>
        Private implementationField As ImplementationEnum
        
        Private implementationSubTypeField As ImplementationSubTypeEnum
        
        ''' <summary>
        ''' Flag for ImplementationSubType, following the same omit-when-False rule as the other
        ''' Specified members.
        ''' </summary>
        Private implementationSubTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Both XmlElement entries map String, so the type alone cannot choose the element;
        ''' XmlChoiceIdentifier tells the serializer to use ItemElementName instead. For example, a
        ''' URL in Item with ItemElementName set to its SystemUrl member is written as a SystemUrl
        ''' element of type anyURI.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SystemEmail", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("SystemUrl", GetType(String), DataType:="anyURI"),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Never written itself; it only steers how Item is named. Changing one of the pair without
        ''' the other sends the value under the wrong element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
        
        Public Property AuthenticationString1() As String
            Get
                Return Me.authenticationString1Field
            End Get
            Set
                Me.authenticationString1Field = value
            End Set
        End Property
        
        Public Property AuthenticationString2() As String
            Get
                Return Me.authenticationString2Field
            End Get
            Set
                Me.authenticationString2Field = value
            End Set
        End Property
        
        Public Property SystemUserName() As String
            Get
                Return Me.systemUserNameField
            End Get
            Set
                Me.systemUserNameField = value
            End Set
        End Property
        
        Public Property SystemPassword() As String
            Get
                Return Me.systemPasswordField
            End Get
            Set
                Me.systemPasswordField = value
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
        
        Public Property Implementation() As ImplementationEnum
            Get
                Return Me.implementationField
            End Get
            Set
                Me.implementationField = value
            End Set
        End Property
        
        Public Property ImplementationSubType() As ImplementationSubTypeEnum
            Get
                Return Me.implementationSubTypeField
            End Get
            Set
                Me.implementationSubTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImplementationSubTypeSpecified() As Boolean
            Get
                Return Me.implementationSubTypeFieldSpecified
            End Get
            Set
                Me.implementationSubTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One assignment entry: a list of sales-channel ids plus a sharing type and a direction flag.
    ''' SharingType and Bidirectional have no Specified flags, so both are always written, including
    ''' False and the enum's zero member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Class SalesChannelAssignmentInfo
        
        ''' <summary>
        ''' Written as repeated SalesChannelIds elements in array order, directly inside this entry.
        ''' A Nothing or empty array writes none.
        ''' </summary>
        Private salesChannelIdsField() As String
        
        Private sharingTypeField As SalesChannelSharingTypeEnum
        
        ''' <summary>
        ''' Required Boolean: an instance that never set it sends False rather than leaving the
        ''' element out.
        ''' </summary>
        Private bidirectionalField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelIds")>  _
        Public Property SalesChannelIds() As String()
            Get
                Return Me.salesChannelIdsField
            End Get
            Set
                Me.salesChannelIdsField = value
            End Set
        End Property
        
        Public Property SharingType() As SalesChannelSharingTypeEnum
            Get
                Return Me.sharingTypeField
            End Get
            Set
                Me.sharingTypeField = value
            End Set
        End Property
        
        Public Property Bidirectional() As Boolean
            Get
                Return Me.bidirectionalField
            End Get
            Set
                Me.bidirectionalField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups one sales-channel id with its assignment entries. It is declared in the
    ''' configuration-message namespace, like the other request and response shaped classes here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Class SalesChannelAssignmentData
        
        Private salesChannelIdField As String
        
        Private assignmentsField() As SalesChannelAssignmentInfo
        
        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each SalesChannelAssignmentInfo becomes its own Assignments element inside this object,
        ''' with no wrapper, in the order of the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Assignments")>  _
        Public Property Assignments() As SalesChannelAssignmentInfo()
            Get
                Return Me.assignmentsField
            End Get
            Set
                Me.assignmentsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Filter for user lookups in which every member is optional. The two strings drop out when
    ''' Nothing, and UserRole and TechnicalUser are sent only when their flags are True. This lets a
    ''' query leave a criterion out entirely or send False as a real value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Class UserSearchCriteria
        
        Private usernameField As String
        
        ''' <summary>
        ''' A single role here, whereas User carries an array of roles. A search names at most one
        ''' role.
        ''' </summary>
        Private userRoleField As UserRoleEnum
        
        Private userRoleFieldSpecified As Boolean
        
        Private clientIdField As String
        
        ''' <summary>
        ''' Sending TechnicalUser as False requires TechnicalUserSpecified to be True. Otherwise the
        ''' criterion is omitted rather than sent as False.
        ''' </summary>
        Private technicalUserField As Boolean
        
        Private technicalUserFieldSpecified As Boolean
        
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property UserRole() As UserRoleEnum
            Get
                Return Me.userRoleField
            End Get
            Set
                Me.userRoleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UserRoleSpecified() As Boolean
            Get
                Return Me.userRoleFieldSpecified
            End Get
            Set
                Me.userRoleFieldSpecified = value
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
        
        Public Property TechnicalUser() As Boolean
            Get
                Return Me.technicalUserField
            End Get
            Set
                Me.technicalUserField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TechnicalUserSpecified() As Boolean
            Get
                Return Me.technicalUserFieldSpecified
            End Get
            Set
                Me.technicalUserFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A user account record with an id, name, free-text info, roles, password, a client id and a
    ''' list of assigned client ids. Both arrays are written as repeated elements. TechnicalUser is
    ''' optional through its flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class User
        
        Private idField As String
        
        Private userNameField As String
        
        Private userInfoField As String
        
        ''' <summary>
        ''' Each role becomes its own UserRoles element in array order. The class does not remove
        ''' duplicates, so a repeated role is written twice.
        ''' </summary>
        Private userRolesField() As UserRoleEnum
        
        Private passwordField As String
        
        Private clientIdField As String
        
        ''' <summary>
        ''' ClientId holds one client, while this array can list several. The two are stored
        ''' independently and nothing here keeps them consistent.
        ''' </summary>
        Private assignedClientsField() As String
        
        Private technicalUserField As Boolean
        
        Private technicalUserFieldSpecified As Boolean
        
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
        
        Public Property UserInfo() As String
            Get
                Return Me.userInfoField
            End Get
            Set
                Me.userInfoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("UserRoles")>  _
        Public Property UserRoles() As UserRoleEnum()
            Get
                ' Returns the stored array without copying it, so changes made through the
                ' returned array appear in this User.
                Return Me.userRolesField
            End Get
            Set
                Me.userRolesField = value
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
        
        Public Property ClientId() As String
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("AssignedClients")>  _
        Public Property AssignedClients() As String()
            Get
                Return Me.assignedClientsField
            End Get
            Set
                Me.assignedClientsField = value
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TechnicalUserSpecified() As Boolean
            Get
                Return Me.technicalUserFieldSpecified
            End Get
            Set
                Me.technicalUserFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a catalog as an opaque block of bytes. Nothing here interprets its contents.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class CatalogData
        
        Private dataField() As Byte
        
        ''' <summary>
        ''' The base64Binary type makes the serializer write the bytes as base64 text, which is
        ''' about a third larger: 3 bytes become 4 characters, and 10 bytes become 16 characters
        ''' including padding.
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
    ''' Root of the timer hierarchy. Every timer has an optional first start time and a repeat
    ''' interval, and derived classes append their own members after these. The XmlInclude list
    ''' names ten types, both abstract and concrete, so a property declared as Timer can carry any
    ''' of them, marked by xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DispatchingSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockingTransferSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UntransferredCancellationsSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionCheckSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderRetrySystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockPendingOrdersSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LogArchiveSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CatalogTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractorTimer)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public MustInherit Class Timer
        
        ''' <summary>
        ''' Optional: InitialStart is written only when InitialStartSpecified is True. An unflagged
        ''' value is ignored even if it was assigned.
        ''' </summary>
        Private initialStartField As Date
        
        Private initialStartFieldSpecified As Boolean
        
        ''' <summary>
        ''' Kept as text, not a TimeSpan, in xs:duration form, for example PT30M for thirty minutes
        ''' or P1D for one day. The class neither parses nor checks the text, and Nothing omits the
        ''' element.
        ''' </summary>
        Private startEveryField As String
        
        Public Property InitialStart() As Date
            Get
                Return Me.initialStartField
            End Get
            Set
                Me.initialStartField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property InitialStartSpecified() As Boolean
            Get
                Return Me.initialStartFieldSpecified
            End Get
            Set
                Me.initialStartFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="duration")>  _
        Public Property StartEvery() As String
            Get
                Return Me.startEveryField
            End Get
            Set
                Me.startEveryField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members. It is an abstract layer between Timer and its system timers, and its
    ''' XmlInclude list names the seven types beneath it so they resolve where a SystemTimer is
    ''' expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DispatchingSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockingTransferSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UntransferredCancellationsSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionCheckSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderRetrySystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockPendingOrdersSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LogArchiveSystemTimer)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public MustInherit Class SystemTimer
        Inherits DALTALIN.ConfigurationService.Timer
        
    End Class
    
    ''' <summary>
    ''' Abstract layer that adds two optional integers: a job count and a wait in seconds. Its
    ''' XmlInclude list names four subclasses. Each integer reaches the XML only when its own
    ''' Specified flag is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockingTransferSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UntransferredCancellationsSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionCheckSystemTimer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderRetrySystemTimer)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public MustInherit Class DispatchingSystemTimer
        Inherits DALTALIN.ConfigurationService.SystemTimer
        
        ''' <summary>
        ''' When the flag is False the count is omitted, and a reader sees 0. No lower bound is
        ''' enforced here, so 0 or a negative value is passed through as given.
        ''' </summary>
        Private countOfJobsToStartAtOnceField As Integer
        
        Private countOfJobsToStartAtOnceFieldSpecified As Boolean
        
        ''' <summary>
        ''' A whole number of seconds held as an Integer, unlike the xs:duration string StartEvery
        ''' uses. The two intervals on one timer therefore use different formats.
        ''' </summary>
        Private secsToWaitBetweenJobStartsField As Integer
        
        Private secsToWaitBetweenJobStartsFieldSpecified As Boolean
        
        Public Property CountOfJobsToStartAtOnce() As Integer
            Get
                Return Me.countOfJobsToStartAtOnceField
            End Get
            Set
                Me.countOfJobsToStartAtOnceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountOfJobsToStartAtOnceSpecified() As Boolean
            Get
                Return Me.countOfJobsToStartAtOnceFieldSpecified
            End Get
            Set
                Me.countOfJobsToStartAtOnceFieldSpecified = value
            End Set
        End Property
        
        Public Property SecsToWaitBetweenJobStarts() As Integer
            Get
                Return Me.secsToWaitBetweenJobStartsField
            End Get
            Set
                Me.secsToWaitBetweenJobStartsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SecsToWaitBetweenJobStartsSpecified() As Boolean
            Get
                Return Me.secsToWaitBetweenJobStartsFieldSpecified
            End Get
            Set
                Me.secsToWaitBetweenJobStartsFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A concrete system timer with one extra Integer. Because it lacks a flag, that Integer is
    ''' always written after the inherited InitialStart and StartEvery elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class BlockPendingOrdersSystemTimer
        Inherits DALTALIN.ConfigurationService.SystemTimer
        
        ''' <summary>
        ''' Required: an instance that never set it sends 0.
        ''' </summary>
        Private pendingForMinutesField As Integer
        
        Public Property PendingForMinutes() As Integer
            Get
                Return Me.pendingForMinutesField
            End Get
            Set
                Me.pendingForMinutesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A concrete system timer that adds one required Integer, ArchiveDays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class LogArchiveSystemTimer
        Inherits DALTALIN.ConfigurationService.SystemTimer
        
        ''' <summary>
        ''' Always serialized. Nothing here limits its range, so 0 or a negative count reaches the
        ''' XML unchanged.
        ''' </summary>
        Private archiveDaysField As Integer
        
        Public Property ArchiveDays() As Integer
            Get
                Return Me.archiveDaysField
            End Get
            Set
                Me.archiveDaysField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A concrete timer that refers to a catalog and a contractor by id strings and carries a kind
    ''' selector. It derives directly from Timer, not from SystemTimer, so a value declared as
    ''' SystemTimer cannot hold it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class CatalogTimer
        Inherits DALTALIN.ConfigurationService.Timer
        
        Private catalogIdField As String
        
        Private contractorIdField As String
        
        ''' <summary>
        ''' No attribute renames this member, so its element is named CatlogTimerType after the
        ''' property. Renaming the property would change the element name the service must match.
        ''' </summary>
        Private catlogTimerTypeField As CatalogTimerTypeEnum
        
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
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
        
        Public Property CatlogTimerType() As CatalogTimerTypeEnum
            Get
                Return Me.catlogTimerTypeField
            End Get
            Set
                Me.catlogTimerTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A concrete timer bound to one contractor id, with a required enum selecting its kind. Like
    ''' CatalogTimer, it sits outside the SystemTimer branch.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class ContractorTimer
        Inherits DALTALIN.ConfigurationService.Timer
        
        Private contractorIdField As String
        
        ''' <summary>
        ''' Required enum: always written, defaulting to the member whose value is zero.
        ''' </summary>
        Private contractorTimerTypeField As ContractorTimerTypeEnum
        
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        Public Property ContractorTimerType() As ContractorTimerTypeEnum
            Get
                Return Me.contractorTimerTypeField
            End Get
            Set
                Me.contractorTimerTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A record for a plugin: id, description, kind, interface type name, implementor description
    ''' and upload time. Type is a required enum and is always sent, while UploadDate is optional
    ''' through its flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Class PluginInfo
        
        Private idField As String
        
        Private descriptionField As String
        
        Private typeField As PluginTypeEnum
        
        ''' <summary>
        ''' A type name held as plain text. It is not resolved or checked here.
        ''' </summary>
        Private interfaceTypeField As String
        
        Private implementorDescriptionField As String
        
        Private uploadDateField As Date
        
        ''' <summary>
        ''' Must be True for UploadDate to be written. After reading, it tells whether the service
        ''' supplied a date at all.
        ''' </summary>
        Private uploadDateFieldSpecified As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Type() As PluginTypeEnum
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property InterfaceType() As String
            Get
                Return Me.interfaceTypeField
            End Get
            Set
                Me.interfaceTypeField = value
            End Set
        End Property
        
        Public Property ImplementorDescription() As String
            Get
                Return Me.implementorDescriptionField
            End Get
            Set
                Me.implementorDescriptionField = value
            End Set
        End Property
        
        Public Property UploadDate() As Date
            Get
                Return Me.uploadDateField
            End Get
            Set
                Me.uploadDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UploadDateSpecified() As Boolean
            Get
                Return Me.uploadDateFieldSpecified
            End Get
            Set
                Me.uploadDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one sales-channel id with an array of Contractor entries. It is declared in the
    ''' configuration-message namespace, like SalesChannelAssignmentData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Class SalesChannelContractorsData
        
        Private salesChannelIdField As String
        
        Private contractorsField() As Contractor
        
        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Contractor becomes its own Contractors element directly inside this object, in
        ''' array order. A Nothing or empty array writes none, so after a round trip the two cannot
        ''' be told apart.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Contractors")>  _
        Public Property Contractors() As Contractor()
            Get
                Return Me.contractorsField
            End Get
            Set
                Me.contractorsField = value
            End Set
        End Property
    End Class
    
End Namespace
