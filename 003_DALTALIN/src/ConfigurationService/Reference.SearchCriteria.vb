' Defines the XML message types exchanged with a configuration web service, and the argument
' objects handed to callers when its asynchronous calls finish. The data classes are plain
' property bags that XmlSerializer reads and writes. A value-typed member that may be absent has a
' companion ...Specified flag, and the serializer consults that flag rather than the value itself.
' ClientSearchCriteria is the base of several criteria types, and its XmlInclude list lets a
' member declared as the base carry any of them, tagged with xsi:type. Each ...CompletedEventArgs
' class wraps the positional results array of one finished call, and every accessor calls
' RaiseExceptionIfNecessary before indexing into it.
Option Strict Off
Option Explicit On


Namespace ConfigurationService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class ContractorSalesChannelsData
        Inherits Object
        
        ''' <summary>
        ''' Held as a plain String, so XmlSerializer leaves the ContractorId element out when it is
        ''' Nothing and needs no Specified flag to mark it absent.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' The setter stores the array reference it is given, so a caller who later changes
        ''' elements of that same array changes what this object serializes.
        ''' </summary>
        Private salesChannelsField As SalesChannel()
        
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set(ByVal value As String)
                Me.contractorIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement is used here instead of XmlArray, so no wrapping element is written. Each
        ''' channel becomes its own sibling element named SalesChannels: three channels give three
        ''' SalesChannels elements in a row. Changing the name string changes the wire format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannels")>  _
        Public Property SalesChannels() As SalesChannel()
            Get
                Return Me.salesChannelsField
            End Get
            Set(ByVal value As SalesChannel())
                Me.salesChannelsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class PagingResult
        Inherits Object
        
        ''' <summary>
        ''' TotalRows has no Specified companion, so it is always serialized; a value of 0 appears
        ''' in the XML instead of being left out.
        ''' </summary>
        Private totalRowsField As Integer
        
        Private blockSizeField As Integer
        
        ''' <summary>
        ''' Paired with blockSizeField. XmlSerializer writes BlockSize only while this flag is True,
        ''' and sets the flag to True when it reads a BlockSize element.
        ''' </summary>
        Private blockSizeFieldSpecified As Boolean
        
        Private firstRowField As Integer
        
        ''' <summary>
        ''' Works the same way for FirstRow. After reading, FirstRow = 0 with FirstRowSpecified =
        ''' False means the element was absent, not that a zero was sent.
        ''' </summary>
        Private firstRowFieldSpecified As Boolean
        
        Public Property TotalRows() As Integer
            Get
                Return Me.totalRowsField
            End Get
            Set(ByVal value As Integer)
                Me.totalRowsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' BlockSize is a value type and can never be Nothing, so BlockSizeSpecified is the only
        ''' way this class can express that no block size was given.
        ''' </summary>
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set(ByVal value As Integer)
                Me.blockSizeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still finds the flag by
        ''' the property name plus "Specified", so renaming either property breaks the pairing
        ''' without any compile error.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockSizeSpecified() As Boolean
            Get
                Return Me.blockSizeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.blockSizeFieldSpecified = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set(ByVal value As Integer)
                Me.firstRowField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting FirstRow without also setting FirstRowSpecified = True leaves FirstRow out of
        ''' the outgoing XML, even when the value is nonzero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FirstRowSpecified() As Boolean
            Get
                Return Me.firstRowFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.firstRowFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/txlogdata")>  _
    Partial Public Class TxLog
        Inherits Object
        
        ''' <summary>
        ''' LogDate and Severity have no Specified flags, so both are always serialized. An unset
        ''' LogDate goes out as the default Date value, and an unset Severity goes out as the enum's
        ''' default member.
        ''' </summary>
        Private logDateField As Date
        
        Private severityField As SeverityEnum
        
        Private categoryField As CategoryEnum
        
        ''' <summary>
        ''' Category is optional. It is written only when CategorySpecified is True, and after a
        ''' read a False flag means the element was absent and categoryField holds the enum's
        ''' default.
        ''' </summary>
        Private categoryFieldSpecified As Boolean
        
        Private businessMethodField As BusinessMethodEnum
        
        ''' <summary>
        ''' BusinessMethod follows the same optional pattern as Category, with
        ''' businessMethodFieldSpecified as its presence flag.
        ''' </summary>
        Private businessMethodFieldSpecified As Boolean
        
        ''' <summary>
        ''' The String members from here on need no flags: each is omitted when Nothing, while an
        ''' empty string is still written as an empty element.
        ''' </summary>
        Private messageField As String
        
        Private clientIdField As String
        
        Private clientShortNameField As String
        
        Private catalogClientIdField As String
        
        Private catalogClientShortNameField As String
        
        Private userIdField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' XmlSerializer writes a Date as an xs:dateTime, and the Kind of the stored value affects
        ''' whether a time-zone offset is included.
        ''' </summary>
        Public Property LogDate() As Date
            Get
                Return Me.logDateField
            End Get
            Set(ByVal value As Date)
                Me.logDateField = value
            End Set
        End Property
        
        Public Property Severity() As SeverityEnum
            Get
                Return Me.severityField
            End Get
            Set(ByVal value As SeverityEnum)
                Me.severityField = value
            End Set
        End Property
        
        Public Property Category() As CategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(ByVal value As CategoryEnum)
                Me.categoryField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: setting Category to some member but leaving CategorySpecified False sends no
        ''' Category element. Both properties must be set for the value to travel.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CategorySpecified() As Boolean
            Get
                Return Me.categoryFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.categoryFieldSpecified = value
            End Set
        End Property
        
        Public Property BusinessMethod() As BusinessMethodEnum
            Get
                Return Me.businessMethodField
            End Get
            Set(ByVal value As BusinessMethodEnum)
                Me.businessMethodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other Specified flags, this one is not itself serialized; it only decides
        ''' whether BusinessMethod is written, and it is set by the serializer when that element is
        ''' read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BusinessMethodSpecified() As Boolean
            Get
                Return Me.businessMethodFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.businessMethodFieldSpecified = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property
        
        Public Property ClientId() As String
            Get
                Return Me.clientIdField
            End Get
            Set(ByVal value As String)
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property ClientShortName() As String
            Get
                Return Me.clientShortNameField
            End Get
            Set(ByVal value As String)
                Me.clientShortNameField = value
            End Set
        End Property
        
        Public Property CatalogClientId() As String
            Get
                Return Me.catalogClientIdField
            End Get
            Set(ByVal value As String)
                Me.catalogClientIdField = value
            End Set
        End Property
        
        Public Property CatalogClientShortName() As String
            Get
                Return Me.catalogClientShortNameField
            End Get
            Set(ByVal value As String)
                Me.catalogClientShortNameField = value
            End Set
        End Property
        
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As String)
                Me.userIdField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(ByVal value As String)
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class PagingRequest
        Inherits Object
        
        ''' <summary>
        ''' Unlike PagingResult, PagingRequest has no Specified flags. BlockSize and FirstRow are
        ''' therefore always sent, and leaving them unset sends 0 for each.
        ''' </summary>
        Private blockSizeField As Integer
        
        Private firstRowField As Integer
        
        ''' <summary>
        ''' Values pass through unchanged, and this class checks no range: a negative BlockSize or
        ''' FirstRow is serialized as given.
        ''' </summary>
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set(ByVal value As Integer)
                Me.blockSizeField = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set(ByVal value As Integer)
                Me.firstRowField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/txlogdata")>  _
    Partial Public Class TxLogSearchCriteria
        Inherits Object
        
        ''' <summary>
        ''' Severity, Category, BusinessMethod, StartDate and EndDate are each paired with a
        ''' Specified flag, so a filter assigned without its flag is silently dropped from the
        ''' request.
        ''' </summary>
        Private severityField As SeverityEnum
        
        ''' <summary>
        ''' After deserialization, this flag is True only if a Severity element was present;
        ''' severityField alone cannot show that, because an absent value and the enum's default
        ''' look the same.
        ''' </summary>
        Private severityFieldSpecified As Boolean
        
        Private categoryField As CategoryEnum
        
        Private categoryFieldSpecified As Boolean
        
        Private businessMethodField As BusinessMethodEnum
        
        Private businessMethodFieldSpecified As Boolean
        
        ''' <summary>
        ''' Example: StartDate set with StartDateSpecified = True, but EndDateSpecified left False,
        ''' sends only the lower bound. Nothing here checks that StartDate precedes EndDate when
        ''' both are sent.
        ''' </summary>
        Private startDateField As Date
        
        Private startDateFieldSpecified As Boolean
        
        Private endDateField As Date
        
        Private endDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' ClientId and Message are Strings and are omitted when Nothing, so they act as optional
        ''' filters without flags.
        ''' </summary>
        Private clientIdField As String
        
        ''' <summary>
        ''' IncludeArchive has no Specified flag, so it is always sent. False travels explicitly in
        ''' the XML instead of being left out.
        ''' </summary>
        Private includeArchiveField As Boolean
        
        Private messageField As String
        
        Public Property Severity() As SeverityEnum
            Get
                Return Me.severityField
            End Get
            Set(ByVal value As SeverityEnum)
                Me.severityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Severity is a value type and can never be Nothing, so this flag is the only way to
        ''' express that no severity filter applies.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeveritySpecified() As Boolean
            Get
                Return Me.severityFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.severityFieldSpecified = value
            End Set
        End Property
        
        Public Property Category() As CategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(ByVal value As CategoryEnum)
                Me.categoryField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Category on the search criteria uses the same rule as Category on TxLog: the value is
        ''' written only while this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CategorySpecified() As Boolean
            Get
                Return Me.categoryFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.categoryFieldSpecified = value
            End Set
        End Property
        
        Public Property BusinessMethod() As BusinessMethodEnum
            Get
                Return Me.businessMethodField
            End Get
            Set(ByVal value As BusinessMethodEnum)
                Me.businessMethodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BusinessMethodSpecified() As Boolean
            Get
                Return Me.businessMethodFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.businessMethodFieldSpecified = value
            End Set
        End Property
        
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set(ByVal value As Date)
                Me.startDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting StartDate alone has no effect on the XML; StartDateSpecified must also be True
        ''' for the date to be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StartDateSpecified() As Boolean
            Get
                Return Me.startDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.startDateFieldSpecified = value
            End Set
        End Property
        
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set(ByVal value As Date)
                Me.endDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EndDateSpecified controls EndDate independently of StartDateSpecified, so either bound
        ''' can be sent without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.endDateFieldSpecified = value
            End Set
        End Property
        
        Public Property ClientId() As String
            Get
                Return Me.clientIdField
            End Get
            Set(ByVal value As String)
                Me.clientIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this Boolean is always serialized, a criteria object built with defaults always
        ''' sends IncludeArchive as False.
        ''' </summary>
        Public Property IncludeArchive() As Boolean
            Get
                Return Me.includeArchiveField
            End Get
            Set(ByVal value As Boolean)
                Me.includeArchiveField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class PublicId
        Inherits Object
        
        ''' <summary>
        ''' Both parts of the identifier are plain Strings; whichever of System and Id is Nothing is
        ''' omitted, and the class itself does not require either to be set.
        ''' </summary>
        Private systemField As String
        
        Private idField As String
        
        ''' <summary>
        ''' Inside PublicId, the property name System hides the System namespace. Any code added to
        ''' this class that needs a framework type must spell it with Global.System, for example
        ''' Global.System.String.
        ''' </summary>
        Public Property System() As String
            Get
                Return Me.systemField
            End Get
            Set(ByVal value As String)
                Me.systemField = value
            End Set
        End Property
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Partial Public Class AccessConfiguration
        Inherits Object
        
        ''' <summary>
        ''' Serialized as a nested element holding the PublicId's own System and Id children; the
        ''' element is omitted when the reference is Nothing.
        ''' </summary>
        Private configurationIdField As PublicId
        
        ''' <summary>
        ''' Name and Description hold one LocalizedText per entry. Because they are arrays without
        ''' XmlElement, each is written inside a wrapping Name or Description element.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        Public Property ConfigurationId() As PublicId
            Get
                Return Me.configurationIdField
            End Get
            Set(ByVal value As PublicId)
                Me.configurationIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The item namespace differs from the class's own XML namespace. The wrapper element stays
        ''' in this class's namespace, while each LocalizedText item is written and read in the
        ''' common-data namespace. IsNullable false means Nothing entries are skipped, not written
        ''' as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As LocalizedText())
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description follows the same wrapper and item rules as Name. If the namespace is changed
        ''' on one of them only, the two properties stop matching the same item elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As LocalizedText())
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SalesChannelSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DestinationCatalogSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DestinationSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentificationIssuerSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CatalogSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractorSearchCriteria)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class ClientSearchCriteria
        Inherits Object
        
        ''' <summary>
        ''' Name and ExternalId are omitted when Nothing, so an unset field adds no criterion to the
        ''' XML.
        ''' </summary>
        Private nameField As String
        
        Private externalIdField As String
        
        ''' <summary>
        ''' Active alone cannot express that no active filter applies, because a Boolean defaults to
        ''' False; activeFieldSpecified carries that meaning.
        ''' </summary>
        Private activeField As Boolean
        
        Private activeFieldSpecified As Boolean
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property
        
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set(ByVal value As String)
                Me.externalIdField = value
            End Set
        End Property
        
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set(ByVal value As Boolean)
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Example: Active = False with ActiveSpecified = False sends no Active element at all. To
        ''' actually send a filter of False, ActiveSpecified must be True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ActiveSpecified() As Boolean
            Get
                Return Me.activeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.activeFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class SalesChannelSearchCriteria
        Inherits ClientSearchCriteria
        
        ''' <summary>
        ''' PointOfSaleName is added to the inherited Name, ExternalId and Active. When an instance
        ''' is held in a member typed as ClientSearchCriteria, the base class's XmlInclude list lets
        ''' the serializer write it with its own xsi:type.
        ''' </summary>
        Private pointOfSaleNameField As String
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, like the inherited String criteria.
        ''' </summary>
        Public Property PointOfSaleName() As String
            Get
                Return Me.pointOfSaleNameField
            End Get
            Set(ByVal value As String)
                Me.pointOfSaleNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class DestinationCatalogSearchCriteria
        Inherits ClientSearchCriteria
        
        ''' <summary>
        ''' DestinationId is a String criterion added to the inherited ones, and is omitted when
        ''' Nothing.
        ''' </summary>
        Private destinationIdField As String
        
        Public Property DestinationId() As String
            Get
                Return Me.destinationIdField
            End Get
            Set(ByVal value As String)
                Me.destinationIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class OrganizationSearchCriteria
        Inherits ClientSearchCriteria
        
        ''' <summary>
        ''' ParentOrganizationId is a String criterion, omitted when Nothing.
        ''' </summary>
        Private parentOrganizationIdField As String
        
        Private includeCatalogInvitationReceiversField As Boolean
        
        ''' <summary>
        ''' The presence flag for IncludeCatalogInvitationReceivers. Without it the Boolean would
        ''' always be sent, and the request could not leave that choice open.
        ''' </summary>
        Private includeCatalogInvitationReceiversFieldSpecified As Boolean
        
        Public Property ParentOrganizationId() As String
            Get
                Return Me.parentOrganizationIdField
            End Get
            Set(ByVal value As String)
                Me.parentOrganizationIdField = value
            End Set
        End Property
        
        Public Property IncludeCatalogInvitationReceivers() As Boolean
            Get
                Return Me.includeCatalogInvitationReceiversField
            End Get
            Set(ByVal value As Boolean)
                Me.includeCatalogInvitationReceiversField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IncludeCatalogInvitationReceivers is written only while this flag is True, so setting
        ''' the Boolean to True alone sends nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeCatalogInvitationReceiversSpecified() As Boolean
            Get
                Return Me.includeCatalogInvitationReceiversFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.includeCatalogInvitationReceiversFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class DestinationSearchCriteria
        Inherits ClientSearchCriteria
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class IdentificationIssuerSearchCriteria
        Inherits ClientSearchCriteria
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class CatalogSearchCriteria
        Inherits ClientSearchCriteria
        
        ''' <summary>
        ''' ContractorId is a String criterion added to the inherited Name, ExternalId and Active
        ''' filters, and is omitted when Nothing.
        ''' </summary>
        Private contractorIdField As String
        
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set(ByVal value As String)
                Me.contractorIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class ContractorSearchCriteria
        Inherits ClientSearchCriteria
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the positional values of the finished call. Each accessor in this class reads one
        ''' fixed index of this array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in this assembly. The base constructor stores
        ''' exception, cancelled and userState, and RaiseExceptionIfNecessary later checks the first
        ''' two.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result reads index 0. The six accessors read indices 0 through 5 in declaration order,
        ''' so the results array must hold at least six elements, or the later accessors throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. The
                ' index access below therefore never runs for such a call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' ServiceName is index 1. Reordering these accessors does not matter, but changing an
        ''' index maps the property to a different returned value.
        ''' </summary>
        Public ReadOnly Property ServiceName() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' MajorVersion and MinorVersion are read as Strings from indices 2 and 3, not parsed as
        ''' numbers.
        ''' </summary>
        Public ReadOnly Property MajorVersion() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property MinorVersion() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        ''' <summary>
        ''' SystemDate is the only non-String value in this class, and it comes from index 4.
        ''' </summary>
        Public ReadOnly Property SystemDate() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Date uses the Visual Basic runtime conversion, so a Nothing
                ' element yields the default Date instead of throwing.
                Return CType(Me.results(4),Date)
            End Get
        End Property
        
        Public ReadOnly Property SystemVersion() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' SystemVersion at index 5 is the last positional value this class reads.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SaveContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' SaveContractor's results carry a single value, read by Result from index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType from Object to String lets a Nothing element pass through as Nothing, so a Nothing
        ''' Result does not by itself mean the call failed.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' A one-element results array. Contractor here is the result type, not a criteria or data
        ''' class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' For a class type, CType performs a reference cast. A Nothing element passes through, and
        ''' an element of another type throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As Contractor
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Contractor)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContractorsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The array cast behaves like the single-object cast: Nothing passes through, so callers
        ''' should check for Nothing before looping over the contractors.
        ''' </summary>
        Public ReadOnly Property Result() As Contractor()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Contractor())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAccessConfigurationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the AccessConfiguration array from index 0. Each element carries a PublicId and
        ''' localized name and description lists.
        ''' </summary>
        Public ReadOnly Property Result() As AccessConfiguration()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AccessConfiguration())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetTxLogMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This call returns two values: the log rows at index 0 and the paging information at
        ''' index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each TxLog in the returned array carries its own optional Category and BusinessMethod
        ''' flags, set by the serializer from the response.
        ''' </summary>
        Public ReadOnly Property Result() As TxLog()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TxLog())
            End Get
        End Property
        
        ''' <summary>
        ''' Reads index 1. A caller paging through logs can compare TotalRows with the rows
        ''' received; FirstRow and BlockSize are meaningful only when their Specified flags are
        ''' True.
        ''' </summary>
        Public ReadOnly Property PagingResult() As PagingResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Calls RaiseExceptionIfNecessary again, just as Result does, so either accessor
                ' throws for a failed or cancelled call no matter which is read first.
                Return CType(Me.results(1),PagingResult)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContractorSalesChannelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns SalesChannel objects directly from index 0, as a flat array.
        ''' </summary>
        Public ReadOnly Property Result() As SalesChannel()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesChannel())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContractorSalesChannelsDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns ContractorSalesChannelsData entries, each pairing a ContractorId with the
        ''' SalesChannel array that belongs to it.
        ''' </summary>
        Public ReadOnly Property Result() As ContractorSalesChannelsData()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContractorSalesChannelsData())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSalesChannelContractorsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns contractors from index 0 under the same cast rules as GetContractors.
        ''' </summary>
        Public ReadOnly Property Result() As Contractor()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Contractor())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSalesChannelContractorsDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the SalesChannelContractorsData array from index 0; the element type's members
        ''' are not used by this class.
        ''' </summary>
        Public ReadOnly Property Result() As SalesChannelContractorsData()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesChannelContractorsData())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SetAssignedPluginsOfContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType from Object to Boolean uses the runtime conversion, so a Nothing element reads as
        ''' False, which looks the same as a returned False.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAssignedPluginsOfContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns PluginInfo entries from index 0; Nothing passes through the array cast
        ''' unchanged.
        ''' </summary>
        Public ReadOnly Property Result() As PluginInfo()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PluginInfo())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SetAssignedPluginsOfDestinationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Boolean result read from index 0 after the error and cancellation check, with the same
        ''' Nothing-to-False conversion as the other Boolean results.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAssignedPluginsOfDestinationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the destination's PluginInfo entries from index 0, using the same array cast as
        ''' the contractor variant.
        ''' </summary>
        Public ReadOnly Property Result() As PluginInfo()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PluginInfo())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class StartCatalogTimerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Boolean result from index 0. A failed call throws before this line runs instead of
        ''' returning False.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class StartContractorTimerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The same Boolean rule applies here: only a completed, uncancelled call reaches the
        ''' conversion.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class StartSystemTimerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The same Boolean rule applies here as well: the error and cancellation check runs first,
        ''' and a Nothing element would read as False.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContractorTimersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns ContractorTimer entries from index 0. Like every accessor in this document, it
        ''' throws for a failed or cancelled call before indexing.
        ''' </summary>
        Public ReadOnly Property Result() As ContractorTimer()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContractorTimer())
            End Get
        End Property
    End Class
    
End Namespace
