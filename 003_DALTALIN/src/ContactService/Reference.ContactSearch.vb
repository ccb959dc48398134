' Defines the XML message shapes for a paged contact search: a caller fills a
' ContactSearchCriteria and wraps it in GetContactsPagedRequest or
' GetContactsCompressedPagedRequest, and the matching response class receives an array of Contact
' or ContactCompressed records plus a PagedResult. Every class is only private fields behind plain
' Get/Set properties with no logic, so all behaviour on the wire comes from the XmlSerializer
' attributes. Most value-typed members are paired with an XmlIgnore'd ...Specified flag that the
' serializer reads to decide whether to write the element and sets when it reads one.
' IdentificationSearchCriteria is polymorphic: the base or any of its four XmlInclude'd subclasses
' can sit in a search and is written with an xsi:type marker. Property names double as XML element
' names, so renaming one changes the wire format.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
	
	''' <summary>
	''' A full contact record as it arrives in GetContactsPagedResponse.Contacts, mapped to the
	''' contactdata namespace. It carries both split person-name fields (FirstName, LastName,
	''' MiddleName and their Additional variants) and a single Name/AdditionalName pair, plus Type
	''' and TypeId; the class enforces no rule about which of them is filled. SerializableAttribute
	''' also lets runtime serializers copy the private fields directly, independently of the XML
	''' mapping.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
	Public Class Contact
		
		Private idField As String
		
		Private externalContactIdField As String
		
		Private abbreviationField As String
		
		Private salutationField As String
		
		Private phoneField As String
		
		Private mobilePhoneField As String
		
		Private faxField As String
		
		Private emailField As String
		
		Private webSiteField As String
		
		''' <summary>
		''' Nothing here means no AddressIds wrapper element is written; an empty array writes an
		''' empty wrapper.
		''' </summary>
		Private addressIdsField() As String
		
		Private correspondingContactIdField As String
		
		Private assignedGroupsField() As GroupInfo
		
		Private ownedGroupsField() As GroupInfo
		
		Private attributesField() As ContactAttribute
		
		Private customerInfoField As CustomerInfo
		
		Private terminationInfoField As TerminationInfo
		
		''' <summary>
		''' Value-typed fields such as this one can't hold Nothing, so their default (False, zero,
		''' Date.MinValue) would look like real data; the paired ...FieldSpecified flag is what
		''' records whether a value is actually present.
		''' </summary>
		Private deletedField As Boolean
		
		Private deletedFieldSpecified As Boolean
		
		Private sourceIdField As String
		
		Private blockingInfoField As BlockingInfo
		
		Private lastUpdateField As Date
		
		Private lastUpdateFieldSpecified As Boolean
		
		Private masterIdField As String
		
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
		
		Private primaryIdentificationsField() As Identification
		
		Private secondaryIdentificationsField() As Identification
		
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
		
		Private additionalNameField As String
		
		Private descriptionField As String
		
		Private memberExistsField As Boolean
		
		Private memberExistsFieldSpecified As Boolean
		
		Private ibanField As String
		
		Private uIDField As String
		
		Private legalIdentificationNumberField As String
		
		Private typeIdField As String
		
		Private typeField As ContactTypeEnum
		
		Private typeFieldSpecified As Boolean
		
		''' <summary>
		''' Reference-typed properties like this need no Specified flag: a value of Nothing is
		''' simply left out of the XML, and an absent element leaves the field Nothing on read.
		''' </summary>
		Public Property Id() As String
			Get
				Return Me.idField
			End Get
			Set
				Me.idField = value
			End Set
		End Property
		
		''' <summary>
		''' The lower-case first letter is kept because the property name becomes the XML element
		''' name "externalContactId"; XML names are case-sensitive, and ContactSearchCriteria uses
		''' "ExternalContactId" with a capital E, so the two must not be aligned by renaming.
		''' </summary>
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
		
		''' <summary>
		''' Mapped to xsd:anyURI while staying a String in code; the property itself does no
		''' checking of the text assigned to it.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
		Public Property WebSite() As String
			Get
				Return Me.webSiteField
			End Get
			Set
				Me.webSiteField = value
			End Set
		End Property
		
		''' <summary>
		''' Written as an AddressIds wrapper holding one "addressId" element per entry;
		''' IsNullable:=false means a Nothing entry is skipped instead of being sent as an xsi:nil
		''' element.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("addressId", IsNullable:=false)>  _
		Public Property AddressIds() As String()
			Get
				Return Me.addressIdsField
			End Get
			Set
				Me.addressIdsField = value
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
		
		''' <summary>
		''' No item name is given, so each entry is written as an element named after its type,
		''' GroupInfo, inside an AssignedGroups wrapper; OwnedGroups below uses the same item shape
		''' under its own wrapper.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
		Public Property AssignedGroups() As GroupInfo()
			Get
				Return Me.assignedGroupsField
			End Get
			Set
				Me.assignedGroupsField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
		Public Property OwnedGroups() As GroupInfo()
			Get
				Return Me.ownedGroupsField
			End Get
			Set
				Me.ownedGroupsField = value
			End Set
		End Property
		
		''' <summary>
		''' Items take the element name ContactAttribute in this class's own namespace, the same
		''' attribute type that ContactSearchCriteria.Attributes and ExactAttribute use for
		''' filtering.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
		Public Property Attributes() As ContactAttribute()
			Get
				Return Me.attributesField
			End Get
			Set
				Me.attributesField = value
			End Set
		End Property
		
		Public Property CustomerInfo() As CustomerInfo
			Get
				Return Me.customerInfoField
			End Get
			Set
				Me.customerInfoField = value
			End Set
		End Property
		
		Public Property TerminationInfo() As TerminationInfo
			Get
				Return Me.terminationInfoField
			End Get
			Set
				Me.terminationInfoField = value
			End Set
		End Property
		
		''' <summary>
		''' Assigning True here alone sends nothing: the serializer writes a Deleted element only
		''' when DeletedSpecified is also True.
		''' </summary>
		Public Property Deleted() As Boolean
			Get
				Return Me.deletedField
			End Get
			Set
				Me.deletedField = value
			End Set
		End Property
		
		''' <summary>
		''' On read, a Deleted element sets this to True together with the value; an absent element
		''' leaves both False, which is the only way to tell "not sent" from "sent as False".
		''' XmlIgnore keeps the flag itself out of the XML.
		''' </summary>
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
		
		Public Property BlockingInfo() As BlockingInfo
			Get
				Return Me.blockingInfoField
			End Get
			Set
				Me.blockingInfoField = value
			End Set
		End Property
		
		''' <summary>
		''' No DataType is set, so the value travels as xsd:dateTime with its time of day, unlike
		''' BirthDate and the expiration dates, which are date-only.
		''' </summary>
		Public Property LastUpdate() As Date
			Get
				Return Me.lastUpdateField
			End Get
			Set
				Me.lastUpdateField = value
			End Set
		End Property
		
		''' <summary>
		''' Must be True for LastUpdate to be written; otherwise Date.MinValue in LastUpdate is
		''' indistinguishable from "no timestamp".
		''' </summary>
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
		
		''' <summary>
		''' The enum's zero value is what an unset field holds, so GenderSpecified decides whether
		''' that value is a real choice or just absent.
		''' </summary>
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
		
		''' <summary>
		''' DataType "date" maps this to xsd:date: a value carrying a time of day such as 14:30 is
		''' written with the time dropped, and a value read back has midnight as its time.
		''' </summary>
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
		
		''' <summary>
		''' Nationality and Language below follow the same enum-plus-flag pattern as Gender; set the
		''' Specified flag whenever assigning a value meant to be sent.
		''' </summary>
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
		
		''' <summary>
		''' The wrapper element stays in this class's namespace while each Identification item is
		''' written in the commoncatalogdata namespace; SecondaryIdentifications below uses the
		''' identical mapping.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
		Public Property PrimaryIdentifications() As Identification()
			Get
				Return Me.primaryIdentificationsField
			End Get
			Set
				Me.primaryIdentificationsField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
		Public Property SecondaryIdentifications() As Identification()
			Get
				Return Me.secondaryIdentificationsField
			End Get
			Set
				Me.secondaryIdentificationsField = value
			End Set
		End Property
		
		''' <summary>
		''' Each of the three consent flags (mailing, personal data usage, submission to third
		''' parties) has its own Specified flag, so an unspecified flag means the consent was not
		''' stated rather than refused.
		''' </summary>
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
		
		''' <summary>
		''' Date-only like BirthDate; ImageExpirationDate below uses the same xsd:date mapping and
		''' its own Specified flag.
		''' </summary>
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
		
		''' <summary>
		''' A Boolean with its own Specified flag, so False with ImageExistsSpecified False means
		''' the state was not reported.
		''' </summary>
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
		
		''' <summary>
		''' A single-name field alongside FirstName/LastName; nothing in this class keeps the two
		''' name sets consistent with each other.
		''' </summary>
		Public Property Name() As String
			Get
				Return Me.nameField
			End Get
			Set
				Me.nameField = value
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
		
		Public Property Description() As String
			Get
				Return Me.descriptionField
			End Get
			Set
				Me.descriptionField = value
			End Set
		End Property
		
		''' <summary>
		''' Same Boolean-plus-flag pattern as ImageExists.
		''' </summary>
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
		
		''' <summary>
		''' The property name "UID" is the XML element name, so its all-capital spelling must be
		''' kept even though the backing field is named uIDField.
		''' </summary>
		Public Property UID() As String
			Get
				Return Me.uIDField
			End Get
			Set
				Me.uIDField = value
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
		
		''' <summary>
		''' TypeId is a free string sent as its own element, independent of the enum-valued Type
		''' below; setting one does not set the other.
		''' </summary>
		Public Property TypeId() As String
			Get
				Return Me.typeIdField
			End Get
			Set
				Me.typeIdField = value
			End Set
		End Property
		
		''' <summary>
		''' Written only when TypeSpecified is True; the enum's zero value is otherwise what an
		''' unset Type reads as.
		''' </summary>
		Public Property Type() As ContactTypeEnum
			Get
				Return Me.typeField
			End Get
			Set
				Me.typeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property TypeSpecified() As Boolean
			Get
				Return Me.typeFieldSpecified
			End Get
			Set
				Me.typeFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Base of the identification filters used by
	''' ContactSearchCriteria.IdentificationSearchCriteria. The XmlInclude list tells the serializer
	''' about the four subclasses so that an instance of any of them can be written and read through
	''' a property typed as this base, tagged with xsi:type; a new subclass not added to this list
	''' makes serialization of such a search fail with an InvalidOperationException.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentificationSearchCriteria)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentificationSearchCriteria)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentificationSearchCriteria)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptorSearchCriteria)),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class IdentificationSearchCriteria
		
		Private allIdentificatorsField As String
		
		''' <summary>
		''' The only member of the base, so every subclass also carries AllIdentificators next to
		''' its own specific fields.
		''' </summary>
		Public Property AllIdentificators() As String
			Get
				Return Me.allIdentificatorsField
			End Get
			Set
				Me.allIdentificatorsField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' License-plate filter: Country is an enum and needs CountrySpecified to be sent, while
	''' Province, LicenseType and Vehicle are strings left out whenever they are Nothing.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class LicensePlateIdentificationSearchCriteria
		Inherits IdentificationSearchCriteria
		
		Private countryField As CountryCodeEnum
		
		Private countryFieldSpecified As Boolean
		
		Private provinceField As String
		
		Private licenseTypeField As String
		
		Private vehicleField As String
		
		Public Property Country() As CountryCodeEnum
			Get
				Return Me.countryField
			End Get
			Set
				Me.countryField = value
			End Set
		End Property
		
		''' <summary>
		''' Without this set to True, Country is not written even when assigned, so a search would
		''' silently drop the country filter.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CountrySpecified() As Boolean
			Get
				Return Me.countryFieldSpecified
			End Get
			Set
				Me.countryFieldSpecified = value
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
	''' Barcode filter adding only a symbology on top of AllIdentificators; the symbology is sent
	''' only when SymbologySpecified is True.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class BarcodeIdentificationSearchCriteria
		Inherits IdentificationSearchCriteria
		
		Private symbologyField As BarcodeSymbologyEnum
		
		Private symbologyFieldSpecified As Boolean
		
		Public Property Symbology() As BarcodeSymbologyEnum
			Get
				Return Me.symbologyField
			End Get
			Set
				Me.symbologyField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SymbologySpecified() As Boolean
			Get
				Return Me.symbologyFieldSpecified
			End Get
			Set
				Me.symbologyFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Generic filter made of three free strings; its Type is a String, unlike Contact.Type, which
	''' is an enum, so the two can't be assigned to each other.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class GenericIdentificationSearchCriteria
		Inherits IdentificationSearchCriteria
		
		Private typeField As String
		
		Private subTypeField As String
		
		Private externalIdField As String
		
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
	''' Data-carrier filter pairing a chip identifier string with a Short Luhn number that has its
	''' own Specified flag.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class DataCarrierDescriptorSearchCriteria
		Inherits IdentificationSearchCriteria
		
		Private chipIdField As String
		
		Private luhnNumberField As Short
		
		Private luhnNumberFieldSpecified As Boolean
		
		Public Property ChipId() As String
			Get
				Return Me.chipIdField
			End Get
			Set
				Me.chipIdField = value
			End Set
		End Property
		
		''' <summary>
		''' A Short, so values are limited to -32768 through 32767 and travel as xsd:short; the
		''' default 0 is sent only when LuhnNumberSpecified is True.
		''' </summary>
		Public Property LuhnNumber() As Short
			Get
				Return Me.luhnNumberField
			End Get
			Set
				Me.luhnNumberField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property LuhnNumberSpecified() As Boolean
			Get
				Return Me.luhnNumberFieldSpecified
			End Get
			Set
				Me.luhnNumberFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Search filter sent inside the paged request wrappers, mapped to the contactmsgs namespace.
	''' Every member is optional: reference members are dropped when Nothing, value members are
	''' dropped unless their Specified flag is True, and IncludeDeletedContacts is dropped when
	''' False. The class holds no matching logic; it only carries which filters are present.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class ContactSearchCriteria
		
		''' <summary>
		''' AllNames is a separate field from Name and the split name fields; each is written as its
		''' own element when not Nothing.
		''' </summary>
		Private allNamesField As String
		
		Private nameField As String
		
		Private firstNameField As String
		
		Private additionalFirstNameField As String
		
		Private lastNameField As String
		
		Private additionalLastNameField As String
		
		Private emailField As String
		
		Private addressStreetsField As String
		
		Private addressCityField As String
		
		Private addressZipCodeField As String
		
		Private addressRegionField As String
		
		Private addressCountryField As CountryCodeEnum
		
		Private addressCountryFieldSpecified As Boolean
		
		Private externalContactIdField As String
		
		Private attributesField() As ContactAttribute
		
		Private exactAttributeField As ContactAttribute
		
		Private sourceIdField As String
		
		''' <summary>
		''' Paging parameters travel inside the criteria object rather than beside it in the request
		''' wrapper.
		''' </summary>
		Private pagingRequestField As ContactPagingRequest
		
		Private ownerShortNameField() As String
		
		Private contactIdsField() As String
		
		''' <summary>
		''' The explicit False initializer matches the DefaultValue attribute on
		''' IncludeDeletedContacts, so a fresh instance starts at the value the serializer treats as
		''' "leave out".
		''' </summary>
		Private includeDeletedContactsField As Boolean = false
		
		Private contractDateFromField As Date
		
		Private contractDateFromFieldSpecified As Boolean
		
		Private contractDateToField As Date
		
		Private contractDateToFieldSpecified As Boolean
		
		Private terminationDateFromField As Date
		
		Private terminationDateFromFieldSpecified As Boolean
		
		Private terminationDateToField As Date
		
		Private terminationDateToFieldSpecified As Boolean
		
		Private birthDateFromField As Date
		
		Private birthDateFromFieldSpecified As Boolean
		
		Private birthDateToField As Date
		
		Private birthDateToFieldSpecified As Boolean
		
		Private nationalityField As CountryCodeEnum
		
		Private nationalityFieldSpecified As Boolean
		
		''' <summary>
		''' Declared as the base type but may hold any of the four XmlInclude'd subclasses; the
		''' runtime type decides which fields are written.
		''' </summary>
		Private identificationSearchCriteriaField As IdentificationSearchCriteria
		
		Private acceptsMailingField As Boolean
		
		Private acceptsMailingFieldSpecified As Boolean
		
		Private acceptSubmissionOfPersonalDataToThirdPartiesField As Boolean
		
		Private acceptSubmissionOfPersonalDataToThirdPartiesFieldSpecified As Boolean
		
		Private acceptPersonalDataUsageField As Boolean
		
		Private acceptPersonalDataUsageFieldSpecified As Boolean
		
		Private groupIdsField() As String
		
		Private contactTypeIdsField() As String
		
		Private groupOwnerIdsField() As String
		
		Public Property AllNames() As String
			Get
				Return Me.allNamesField
			End Get
			Set
				Me.allNamesField = value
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
		
		Public Property Email() As String
			Get
				Return Me.emailField
			End Get
			Set
				Me.emailField = value
			End Set
		End Property
		
		Public Property AddressStreets() As String
			Get
				Return Me.addressStreetsField
			End Get
			Set
				Me.addressStreetsField = value
			End Set
		End Property
		
		Public Property AddressCity() As String
			Get
				Return Me.addressCityField
			End Get
			Set
				Me.addressCityField = value
			End Set
		End Property
		
		Public Property AddressZipCode() As String
			Get
				Return Me.addressZipCodeField
			End Get
			Set
				Me.addressZipCodeField = value
			End Set
		End Property
		
		Public Property AddressRegion() As String
			Get
				Return Me.addressRegionField
			End Get
			Set
				Me.addressRegionField = value
			End Set
		End Property
		
		''' <summary>
		''' AddressCountry is written only when AddressCountrySpecified is True; the other address
		''' fields are strings dropped when Nothing.
		''' </summary>
		Public Property AddressCountry() As CountryCodeEnum
			Get
				Return Me.addressCountryField
			End Get
			Set
				Me.addressCountryField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property AddressCountrySpecified() As Boolean
			Get
				Return Me.addressCountryFieldSpecified
			End Get
			Set
				Me.addressCountryFieldSpecified = value
			End Set
		End Property
		
		Public Property ExternalContactId() As String
			Get
				Return Me.externalContactIdField
			End Get
			Set
				Me.externalContactIdField = value
			End Set
		End Property
		
		''' <summary>
		''' Items are written in the contactdata namespace even though this class lives in
		''' contactmsgs, so they match the ContactAttribute elements inside Contact.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IsNullable:=false)>  _
		Public Property Attributes() As ContactAttribute()
			Get
				Return Me.attributesField
			End Get
			Set
				Me.attributesField = value
			End Set
		End Property
		
		''' <summary>
		''' A single attribute written as one element, separate from the Attributes list above; both
		''' can be filled at once.
		''' </summary>
		Public Property ExactAttribute() As ContactAttribute
			Get
				Return Me.exactAttributeField
			End Get
			Set
				Me.exactAttributeField = value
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
		
		''' <summary>
		''' Written as a ContactPagingRequest element; when Nothing, no paging element is sent.
		''' </summary>
		Public Property PagingRequest() As ContactPagingRequest
			Get
				Return Me.pagingRequestField
			End Get
			Set
				Me.pagingRequestField = value
			End Set
		End Property
		
		''' <summary>
		''' XmlElement on an array flattens it: each entry is written as a sibling OwnerShortName
		''' element with no wrapper, unlike ContactIds and the other Id lists, which are wrapped.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("OwnerShortName")>  _
		Public Property OwnerShortName() As String()
			Get
				Return Me.ownerShortNameField
			End Get
			Set
				Me.ownerShortNameField = value
			End Set
		End Property
		
		''' <summary>
		''' Written as a ContactIds wrapper holding one "Id" element per entry in the commondata
		''' namespace; GroupIds, ContactTypeIds and GroupOwnerIds below use the same item name and
		''' namespace.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
		Public Property ContactIds() As String()
			Get
				Return Me.contactIdsField
			End Get
			Set
				Me.contactIdsField = value
			End Set
		End Property
		
		''' <summary>
		''' DefaultValue(false) makes the serializer skip the element when the value is False, so
		''' only True ever appears in the XML and an absent element reads back as False.
		''' </summary>
		<System.ComponentModel.DefaultValueAttribute(false)>  _
		Public Property IncludeDeletedContacts() As Boolean
			Get
				Return Me.includeDeletedContactsField
			End Get
			Set
				Me.includeDeletedContactsField = value
			End Set
		End Property
		
		''' <summary>
		''' Contract and termination range bounds have no DataType, so they travel as xsd:dateTime
		''' with their time of day; each bound has its own Specified flag, so one side of a range
		''' can be sent without the other.
		''' </summary>
		Public Property ContractDateFrom() As Date
			Get
				Return Me.contractDateFromField
			End Get
			Set
				Me.contractDateFromField = value
			End Set
		End Property
		
		''' <summary>
		''' Leaving this False drops ContractDateFrom from the request even if it was assigned.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ContractDateFromSpecified() As Boolean
			Get
				Return Me.contractDateFromFieldSpecified
			End Get
			Set
				Me.contractDateFromFieldSpecified = value
			End Set
		End Property
		
		Public Property ContractDateTo() As Date
			Get
				Return Me.contractDateToField
			End Get
			Set
				Me.contractDateToField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ContractDateToSpecified() As Boolean
			Get
				Return Me.contractDateToFieldSpecified
			End Get
			Set
				Me.contractDateToFieldSpecified = value
			End Set
		End Property
		
		''' <summary>
		''' Same dateTime mapping and independent flag as the contract range bounds.
		''' </summary>
		Public Property TerminationDateFrom() As Date
			Get
				Return Me.terminationDateFromField
			End Get
			Set
				Me.terminationDateFromField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property TerminationDateFromSpecified() As Boolean
			Get
				Return Me.terminationDateFromFieldSpecified
			End Get
			Set
				Me.terminationDateFromFieldSpecified = value
			End Set
		End Property
		
		Public Property TerminationDateTo() As Date
			Get
				Return Me.terminationDateToField
			End Get
			Set
				Me.terminationDateToField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property TerminationDateToSpecified() As Boolean
			Get
				Return Me.terminationDateToFieldSpecified
			End Get
			Set
				Me.terminationDateToFieldSpecified = value
			End Set
		End Property
		
		''' <summary>
		''' Unlike the contract and termination bounds, the birth-date bounds are xsd:date, so a
		''' bound with a time such as 14:30 is sent as its calendar day only.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property BirthDateFrom() As Date
			Get
				Return Me.birthDateFromField
			End Get
			Set
				Me.birthDateFromField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property BirthDateFromSpecified() As Boolean
			Get
				Return Me.birthDateFromFieldSpecified
			End Get
			Set
				Me.birthDateFromFieldSpecified = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property BirthDateTo() As Date
			Get
				Return Me.birthDateToField
			End Get
			Set
				Me.birthDateToField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property BirthDateToSpecified() As Boolean
			Get
				Return Me.birthDateToFieldSpecified
			End Get
			Set
				Me.birthDateToFieldSpecified = value
			End Set
		End Property
		
		''' <summary>
		''' Written only when NationalitySpecified is True.
		''' </summary>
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
		
		''' <summary>
		''' Assigning a subclass such as BarcodeIdentificationSearchCriteria writes an
		''' IdentificationSearchCriteria element with an xsi:type naming the subclass, and reading
		''' such an element rebuilds the subclass.
		''' </summary>
		Public Property IdentificationSearchCriteria() As IdentificationSearchCriteria
			Get
				Return Me.identificationSearchCriteriaField
			End Get
			Set
				Me.identificationSearchCriteriaField = value
			End Set
		End Property
		
		''' <summary>
		''' The three consent filters each need their own Specified flag; an unspecified flag leaves
		''' that consent out of the filter.
		''' </summary>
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
		
		''' <summary>
		''' Same wrapped "Id" item mapping as ContactIds.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
		Public Property GroupIds() As String()
			Get
				Return Me.groupIdsField
			End Get
			Set
				Me.groupIdsField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
		Public Property ContactTypeIds() As String()
			Get
				Return Me.contactTypeIdsField
			End Get
			Set
				Me.contactTypeIdsField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
		Public Property GroupOwnerIds() As String()
			Get
				Return Me.groupOwnerIdsField
			End Get
			Set
				Me.groupOwnerIdsField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Request wrapper for the full-record search; AnonymousType:=true maps it to an element whose
	''' complex type is declared inline rather than as a named schema type. It holds only the
	''' criteria, which are written when not Nothing.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class GetContactsPagedRequest
		
		Private contactSearchCriteriaField As ContactSearchCriteria
		
		Public Property ContactSearchCriteria() As ContactSearchCriteria
			Get
				Return Me.contactSearchCriteriaField
			End Get
			Set
				Me.contactSearchCriteriaField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Response for the full-record search: the page of Contact records plus the PagedResult that
	''' describes the page.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class GetContactsPagedResponse
		
		Private contactsField() As Contact
		
		Private pagedResultField As PagedResult
		
		''' <summary>
		''' Each item is written as a Contact element in the contactdata namespace inside a Contacts
		''' wrapper; an absent wrapper leaves the array Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IsNullable:=false)>  _
		Public Property Contacts() As Contact()
			Get
				Return Me.contactsField
			End Get
			Set
				Me.contactsField = value
			End Set
		End Property
		
		''' <summary>
		''' Read as a PagedResult element; Nothing when the response carries none.
		''' </summary>
		Public Property PagedResult() As PagedResult
			Get
				Return Me.pagedResultField
			End Get
			Set
				Me.pagedResultField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Same shape as GetContactsPagedRequest; the distinct class is what separates the compressed
	''' operation's request from the full-record one.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class GetContactsCompressedPagedRequest
		
		Private contactSearchCriteriaField As ContactSearchCriteria
		
		Public Property ContactSearchCriteria() As ContactSearchCriteria
			Get
				Return Me.contactSearchCriteriaField
			End Get
			Set
				Me.contactSearchCriteriaField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Response for the compressed search, pairing ContactCompressed records with the same
	''' PagedResult type as the full-record response.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
	Public Class GetContactsCompressedPagedResponse
		
		Private contactsField() As ContactCompressed
		
		Private pagedResultField As PagedResult
		
		''' <summary>
		''' Items keep the element name "Contact" even though their class is ContactCompressed; they
		''' sit in the contactcompresseddata namespace, which is what keeps them apart from full
		''' Contact elements.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("Contact", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactcompresseddata", IsNullable:=false)>  _
		Public Property Contacts() As ContactCompressed()
			Get
				Return Me.contactsField
			End Get
			Set
				Me.contactsField = value
			End Set
		End Property
		
		''' <summary>
		''' Same paging result type as in GetContactsPagedResponse.
		''' </summary>
		Public Property PagedResult() As PagedResult
			Get
				Return Me.pagedResultField
			End Get
			Set
				Me.pagedResultField = value
			End Set
		End Property
	End Class
	
End Namespace
