Option Strict Off
Option Explicit On

Imports System

Namespace ContactService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactcompresseddata")>  _
    Public Class ContactCompressed
        
        Private idField As String
        
        Private externalContactIdField As String
        
        Private abbreviationField As String
        
        Private salutationField As String
        
        Private phoneField As String
        
        Private mobilePhoneField As String
        
        Private faxField As String
        
        Private emailField As String
        
        Private webSiteField As String
        
        Private addressesField() As Address
        
        Private correspondingContactIdField As String
        
        Private deletedField As Boolean
        
        Private deletedFieldSpecified As Boolean
        
        Private sourceIdField As String
        
        Private lastUpdateField As Date
        
        Private lastUpdateFieldSpecified As Boolean
        
        Private masterIdField As String
        
        Private versionField As Integer
        
        Private versionFieldSpecified As Boolean
        
        Private titleField As String
        
        Private firstNameField As String
        
        Private additionalFirstNameField As String
        
        Private lastNameField As String
        
        Private additionalLastNameField As String
        
        Private middleNameField As String
        
        Private genderField As GenderTypeEnum
        
        Private genderFieldSpecified As Boolean
        
        Private birthDateField As Date
        
        Private birthDateFieldSpecified As Boolean
        
        Private nationalityField As CountryCodeEnum
        
        Private nationalityFieldSpecified As Boolean
        
        Private languageField As LanguageCodeEnum
        
        Private languageFieldSpecified As Boolean
        
        Private acceptsMailingField As Boolean
        
        Private acceptsMailingFieldSpecified As Boolean
        
        Private acceptPersonalDataUsageField As Boolean
        
        Private acceptPersonalDataUsageFieldSpecified As Boolean
        
        Private acceptSubmissionOfPersonalDataToThirdPartiesField As Boolean
        
        Private acceptSubmissionOfPersonalDataToThirdPartiesFieldSpecified As Boolean
        
        Private contactExpirationDateField As Date
        
        Private contactExpirationDateFieldSpecified As Boolean
        
        Private imageExpirationDateField As Date
        
        Private imageExpirationDateFieldSpecified As Boolean
        
        Private imageExistsField As Boolean
        
        Private imageExistsFieldSpecified As Boolean
        
        Private nameField As String
        
        Private descriptionField As String
        
        Private memberExistsField As Boolean
        
        Private memberExistsFieldSpecified As Boolean
        
        Private ibanField As String
        
        Private uIDField As String
        
        Private additionalNameField As String
        
        Private typeIdField As String
        
        Private attributesField() As ContactAttribute
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property externalContactId() As String
            Get
                Return Me.externalContactIdField
            End Get
            Set
                Me.externalContactIdField = value
            End Set
        End Property
        
        Public Property Abbreviation() As String
            Get
                Return Me.abbreviationField
            End Get
            Set
                Me.abbreviationField = value
            End Set
        End Property
        
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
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
        
        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public Property WebSite() As String
            Get
                Return Me.webSiteField
            End Get
            Set
                Me.webSiteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Addresses() As Address()
            Get
                Return Me.addressesField
            End Get
            Set
                Me.addressesField = value
            End Set
        End Property
        
        Public Property CorrespondingContactId() As String
            Get
                Return Me.correspondingContactIdField
            End Get
            Set
                Me.correspondingContactIdField = value
            End Set
        End Property
        
        Public Property Deleted() As Boolean
            Get
                Return Me.deletedField
            End Get
            Set
                Me.deletedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeletedSpecified() As Boolean
            Get
                Return Me.deletedFieldSpecified
            End Get
            Set
                Me.deletedFieldSpecified = value
            End Set
        End Property
        
        Public Property SourceId() As String
            Get
                Return Me.sourceIdField
            End Get
            Set
                Me.sourceIdField = value
            End Set
        End Property
        
        Public Property LastUpdate() As Date
            Get
                Return Me.lastUpdateField
            End Get
            Set
                Me.lastUpdateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LastUpdateSpecified() As Boolean
            Get
                Return Me.lastUpdateFieldSpecified
            End Get
            Set
                Me.lastUpdateFieldSpecified = value
            End Set
        End Property
        
        Public Property MasterId() As String
            Get
                Return Me.masterIdField
            End Get
            Set
                Me.masterIdField = value
            End Set
        End Property
        
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VersionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property AdditionalFirstName() As String
            Get
                Return Me.additionalFirstNameField
            End Get
            Set
                Me.additionalFirstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property AdditionalLastName() As String
            Get
                Return Me.additionalLastNameField
            End Get
            Set
                Me.additionalLastNameField = value
            End Set
        End Property
        
        Public Property MiddleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
            End Set
        End Property
        
        Public Property Gender() As GenderTypeEnum
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GenderSpecified() As Boolean
            Get
                Return Me.genderFieldSpecified
            End Get
            Set
                Me.genderFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BirthDate() As Date
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BirthDateSpecified() As Boolean
            Get
                Return Me.birthDateFieldSpecified
            End Get
            Set
                Me.birthDateFieldSpecified = value
            End Set
        End Property
        
        Public Property Nationality() As CountryCodeEnum
            Get
                Return Me.nationalityField
            End Get
            Set
                Me.nationalityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NationalitySpecified() As Boolean
            Get
                Return Me.nationalityFieldSpecified
            End Get
            Set
                Me.nationalityFieldSpecified = value
            End Set
        End Property
        
        Public Property Language() As LanguageCodeEnum
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LanguageSpecified() As Boolean
            Get
                Return Me.languageFieldSpecified
            End Get
            Set
                Me.languageFieldSpecified = value
            End Set
        End Property
        
        Public Property AcceptsMailing() As Boolean
            Get
                Return Me.acceptsMailingField
            End Get
            Set
                Me.acceptsMailingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptsMailingSpecified() As Boolean
            Get
                Return Me.acceptsMailingFieldSpecified
            End Get
            Set
                Me.acceptsMailingFieldSpecified = value
            End Set
        End Property
        
        Public Property AcceptPersonalDataUsage() As Boolean
            Get
                Return Me.acceptPersonalDataUsageField
            End Get
            Set
                Me.acceptPersonalDataUsageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptPersonalDataUsageSpecified() As Boolean
            Get
                Return Me.acceptPersonalDataUsageFieldSpecified
            End Get
            Set
                Me.acceptPersonalDataUsageFieldSpecified = value
            End Set
        End Property
        
        Public Property AcceptSubmissionOfPersonalDataToThirdParties() As Boolean
            Get
                Return Me.acceptSubmissionOfPersonalDataToThirdPartiesField
            End Get
            Set
                Me.acceptSubmissionOfPersonalDataToThirdPartiesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptSubmissionOfPersonalDataToThirdPartiesSpecified() As Boolean
            Get
                Return Me.acceptSubmissionOfPersonalDataToThirdPartiesFieldSpecified
            End Get
            Set
                Me.acceptSubmissionOfPersonalDataToThirdPartiesFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ContactExpirationDate() As Date
            Get
                Return Me.contactExpirationDateField
            End Get
            Set
                Me.contactExpirationDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ContactExpirationDateSpecified() As Boolean
            Get
                Return Me.contactExpirationDateFieldSpecified
            End Get
            Set
                Me.contactExpirationDateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ImageExpirationDate() As Date
            Get
                Return Me.imageExpirationDateField
            End Get
            Set
                Me.imageExpirationDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImageExpirationDateSpecified() As Boolean
            Get
                Return Me.imageExpirationDateFieldSpecified
            End Get
            Set
                Me.imageExpirationDateFieldSpecified = value
            End Set
        End Property
        
        Public Property ImageExists() As Boolean
            Get
                Return Me.imageExistsField
            End Get
            Set
                Me.imageExistsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImageExistsSpecified() As Boolean
            Get
                Return Me.imageExistsFieldSpecified
            End Get
            Set
                Me.imageExistsFieldSpecified = value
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
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property MemberExists() As Boolean
            Get
                Return Me.memberExistsField
            End Get
            Set
                Me.memberExistsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MemberExistsSpecified() As Boolean
            Get
                Return Me.memberExistsFieldSpecified
            End Get
            Set
                Me.memberExistsFieldSpecified = value
            End Set
        End Property
        
        Public Property Iban() As String
            Get
                Return Me.ibanField
            End Get
            Set
                Me.ibanField = value
            End Set
        End Property
        
        Public Property UID() As String
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property AdditionalName() As String
            Get
                Return Me.additionalNameField
            End Get
            Set
                Me.additionalNameField = value
            End Set
        End Property
        
        Public Property TypeId() As String
            Get
                Return Me.typeIdField
            End Get
            Set
                Me.typeIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IsNullable:=false)>  _
        Public Property Attributes() As ContactAttribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class ContactAttribute
        
        Private attributeKeyField As String
        
        Private attributeValueField As String
        
        Public Property AttributeKey() As String
            Get
                Return Me.attributeKeyField
            End Get
            Set
                Me.attributeKeyField = value
            End Set
        End Property
        
        Public Property AttributeValue() As String
            Get
                Return Me.attributeValueField
            End Get
            Set
                Me.attributeValueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class PagedResult
        
        Private hasMoreField As Boolean
        
        Private blockSizeField As Integer
        
        Private blockSizeFieldSpecified As Boolean
        
        Private firstRowField As Integer
        
        Private firstRowFieldSpecified As Boolean
        
        Public Property HasMore() As Boolean
            Get
                Return Me.hasMoreField
            End Get
            Set
                Me.hasMoreField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Public Class ETicketSystemResult
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Public Class ETicketData
        
        Private recipientEmailField As String
        
        Private deliveryTypeField As DeliveryType
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HashedCreditCard)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ETicketAbleIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor))>  _
    Public MustInherit Class Identification
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class HashedCreditCard
        Inherits Identification
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class LicensePlateIdentification
        Inherits Identification
        
        Private licenseNoField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor))>  _
    Public MustInherit Class ETicketAbleIdentification
        Inherits Identification
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class BarcodeIdentification
        Inherits ETicketAbleIdentification
        
        Private identificatorField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class GenericIdentification
        Inherits ETicketAbleIdentification
        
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
        
        Public Property [Type]() As String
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DataCarrierDescriptor
        Inherits ETicketAbleIdentification
        
        Private chipIdField As String
        
        Private serialNumberField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class BlockingInfo
        
        Private dateField As Date
        
        Private reasonField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property Reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class TerminationInfo
        
        Private terminatedField As Boolean
        
        Private terminationDateField As Date
        
        Private terminationDateFieldSpecified As Boolean
        
        Private reasonField As String
        
        Public Property Terminated() As Boolean
            Get
                Return Me.terminatedField
            End Get
            Set
                Me.terminatedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property TerminationDate() As Date
            Get
                Return Me.terminationDateField
            End Get
            Set
                Me.terminationDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TerminationDateSpecified() As Boolean
            Get
                Return Me.terminationDateFieldSpecified
            End Get
            Set
                Me.terminationDateFieldSpecified = value
            End Set
        End Property
        
        Public Property Reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class CustomerInfo
        
        Private taxNoField As String
        
        Private passportNoField As String
        
        Private contractNoField As String
        
        Private contractFromField As Date
        
        Private contractFromFieldSpecified As Boolean
        
        Private remarkField As String
        
        Private depositField As Decimal
        
        Private depositFieldSpecified As Boolean
        
        Public Property TaxNo() As String
            Get
                Return Me.taxNoField
            End Get
            Set
                Me.taxNoField = value
            End Set
        End Property
        
        Public Property PassportNo() As String
            Get
                Return Me.passportNoField
            End Get
            Set
                Me.passportNoField = value
            End Set
        End Property
        
        Public Property ContractNo() As String
            Get
                Return Me.contractNoField
            End Get
            Set
                Me.contractNoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ContractFrom() As Date
            Get
                Return Me.contractFromField
            End Get
            Set
                Me.contractFromField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ContractFromSpecified() As Boolean
            Get
                Return Me.contractFromFieldSpecified
            End Get
            Set
                Me.contractFromFieldSpecified = value
            End Set
        End Property
        
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
            End Set
        End Property
        
        Public Property Deposit() As Decimal
            Get
                Return Me.depositField
            End Get
            Set
                Me.depositField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DepositSpecified() As Boolean
            Get
                Return Me.depositFieldSpecified
            End Get
            Set
                Me.depositFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class GroupInfo
        
        Private idField As String
        
        Private nameField As String
        
        Private descriptionField As String
        
        Private typeField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property [Type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
End Namespace
