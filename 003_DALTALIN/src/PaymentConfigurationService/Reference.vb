' Defines the XML-serializable header, data and message types used by the payment configuration
' SOAP service. They cover an authentication header, currency, exchange-rate and rounding records,
' bank card issuers and payment types with localized names, a base for search criteria, and
' several request and response bodies. Each public property only reads or writes its own private
' backing field, with no checks, and XmlSerializer maps property names to element names under the
' namespace in each class's XmlType attribute. The types work together by nesting rather than
' calling each other: Rounding sits inside ExchangeRate and both rounding messages, and
' LocalizedText arrays sit inside BankCardIssuer and PaymentType. Optional value-type members are
' paired with a Boolean Specified property that decides whether the element is written at all.
Option Strict Off
Option Explicit On

Namespace PaymentConfigurationService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/soapheader", IsNullable:=false)>  _
    Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' The class inherits SoapHeader, so an instance attached to a proxy sends these five
        ''' strings in the SOAP Header of a call rather than in the body; a member left as Nothing
        ''' is simply omitted from the header.
        ''' </summary>
        Private clientNameField As String
        
        ''' <summary>
        ''' Stored and sent independently of ClientName; nothing in this class checks that the two
        ''' agree or that either one is set.
        ''' </summary>
        Private workingClientNameField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' Kept as a plain String and serialized as element text exactly as assigned; the class
        ''' adds no encoding of its own.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Sent unchanged each time the header instance is used, so reusing one instance for
        ''' several calls repeats the same value unless the caller assigns a new one first.
        ''' </summary>
        Private correlationIdField As String
        
        '''<remarks/>
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/financial")>  _
    Public Class ExchangeRate
        
        ''' <summary>
        ''' A value type with no Specified companion, so it is always serialized; an ExchangeRate
        ''' that is never assigned one sends the enum value 0.
        ''' </summary>
        Private foreignCurrencyField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Defaults to 0 and is always written, so on the wire an unset rate cannot be told apart
        ''' from a rate of exactly 0.
        ''' </summary>
        Private buyRateField As Decimal
        
        ''' <summary>
        ''' A reference to a nested Rounding; when it is Nothing, XmlSerializer leaves the element
        ''' out instead of writing an empty one.
        ''' </summary>
        Private currencyRoundingField As Rounding
        
        ''' <summary>
        ''' Always serialized; False is both the default and an explicit inactive value, so
        ''' receivers cannot tell which one was meant.
        ''' </summary>
        Private activeField As Boolean
        
        ''' <summary>
        ''' Exchange rates and payment types carry a tenant id, while search criteria filter by
        ''' TenantName; nothing here converts between the two.
        ''' </summary>
        Private tenantIdField As String
        
        '''<remarks/>
        Public Property ForeignCurrency() As CurrencyCodeEnum
            Get
                Return Me.foreignCurrencyField
            End Get
            Set
                Me.foreignCurrencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BuyRate() As Decimal
            Get
                Return Me.buyRateField
            End Get
            Set
                Me.buyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyRounding() As Rounding
            Get
                Return Me.currencyRoundingField
            End Get
            Set
                Me.currencyRoundingField = value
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
        Public Property TenantId() As String
            Get
                Return Me.tenantIdField
            End Get
            Set
                Me.tenantIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/financial")>  _
    Public Class Rounding
        
        ''' <summary>
        ''' Rounding is shared by ExchangeRate.CurrencyRounding and by the payment and cash members
        ''' of both rounding messages, so changing this type changes all three message shapes at
        ''' once.
        ''' </summary>
        Private roundingUnitField As Decimal
        
        ''' <summary>
        ''' Both Rounding members are value types without Specified flags, so a Rounding that is
        ''' present always sends a unit (0 if never set) and a rule (enum value 0 if never set).
        ''' </summary>
        Private roundingRuleField As RoundingRuleEnum
        
        '''<remarks/>
        Public Property RoundingUnit() As Decimal
            Get
                Return Me.roundingUnitField
            End Get
            Set
                Me.roundingUnitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RoundingRule() As RoundingRuleEnum
            Get
                Return Me.roundingRuleField
            End Get
            Set
                Me.roundingRuleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/common"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExchangeRatesSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BankCardIssuersSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentTypesSearchCriteria))>  _
    Public MustInherit Class BaseSearchCriteria
        
        ''' <summary>
        ''' The class is MustInherit and lists its subtypes with XmlInclude, so XmlSerializer can
        ''' write a subtype instance where this base type is declared, tagging it with xsi:type so
        ''' that the reader rebuilds the right class. A new subtype must be added to that list
        ''' before it can be serialized this way.
        ''' </summary>
        Private activeFilterEnumField As ActiveFilterEnum
        
        ''' <summary>
        ''' XmlSerializer writes ActiveFilterEnum only when this flag is True, and sets the flag
        ''' when a message it reads contains the element. For example, assigning ActiveFilterEnum
        ''' while leaving this False sends criteria with no active filter at all.
        ''' </summary>
        Private activeFilterEnumFieldSpecified As Boolean
        
        Private tenantNameField As String
        
        '''<remarks/>
        Public Property ActiveFilterEnum() As ActiveFilterEnum
            Get
                Return Me.activeFilterEnumField
            End Get
            Set
                Me.activeFilterEnumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ActiveFilterEnumSpecified() As Boolean
            Get
                Return Me.activeFilterEnumFieldSpecified
            End Get
            Set
                Me.activeFilterEnumFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TenantName() As String
            Get
                Return Me.tenantNameField
            End Get
            Set
                Me.tenantNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/financial")>  _
    Public Class Currency
        
        ''' <summary>
        ''' Always serialized, and it uses the same enum type as ExchangeRate.ForeignCurrency and
        ''' GetMainCurrencyCodeResponse.CurrencyCode.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Typed as String but mapped to xs:integer, so the number travels as text and callers
        ''' parse it themselves; for example, 978 is held as the string "978".
        ''' </summary>
        Private isoNumericCodeField As String
        
        ''' <summary>
        ''' Name and the unit names are single strings, unlike the names of bank card issuers and
        ''' payment types, which come as LocalizedText arrays with one entry per language.
        ''' </summary>
        Private nameField As String
        
        Private majorUnitNameField As String
        
        Private minorUnitNameField As String
        
        Private currencySymbolField As String
        
        ''' <summary>
        ''' Uses the same xs:integer-as-String mapping as IsoNumericCode, so the text (for example
        ''' "2") must be parsed before it is used as a count of digits.
        ''' </summary>
        Private decimalDigitsField As String
        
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
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property IsoNumericCode() As String
            Get
                Return Me.isoNumericCodeField
            End Get
            Set
                Me.isoNumericCodeField = value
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
        Public Property MajorUnitName() As String
            Get
                Return Me.majorUnitNameField
            End Get
            Set
                Me.majorUnitNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MinorUnitName() As String
            Get
                Return Me.minorUnitNameField
            End Get
            Set
                Me.minorUnitNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencySymbol() As String
            Get
                Return Me.currencySymbolField
            End Get
            Set
                Me.currencySymbolField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property DecimalDigits() As String
            Get
                Return Me.decimalDigitsField
            End Get
            Set
                Me.decimalDigitsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentshift")>  _
    Public Class BankCardIssuer
        
        ''' <summary>
        ''' The identifier is an opaque string; nothing here parses it or requires it to be unique.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Because the property carries XmlElement("Name"), each LocalizedText is written as its
        ''' own Name element directly inside the issuer, with no wrapping element; an issuer with
        ''' three languages has three sibling Name elements.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private shortNameField As String
        
        ''' <summary>
        ''' Follows the same flat pattern as Name: each string becomes a separate SynonymsForEpi
        ''' element, and a Nothing array writes none.
        ''' </summary>
        Private synonymsForEpiField() As String
        
        ''' <summary>
        ''' Held as text, so ordering by it directly compares strings, and "10" sorts before "2".
        ''' Convert it to a number before using it to sort.
        ''' </summary>
        Private sortOrderField As String
        
        Private activeField As Boolean
        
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
        <System.Xml.Serialization.XmlElementAttribute("Name")>  _
        Public Property Name() As LocalizedText()
            Get
                ' Returns the stored array itself, not a copy, so changing its elements through
                ' the returned reference changes this issuer.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SynonymsForEpi")>  _
        Public Property SynonymsForEpi() As String()
            Get
                Return Me.synonymsForEpiField
            End Get
            Set
                Me.synonymsForEpiField = value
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
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/common")>  _
    Public Class LocalizedText
        
        ''' <summary>
        ''' Always serialized, so every LocalizedText entry states a language, even if that is only
        ''' the enum value 0.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum
        
        ''' <summary>
        ''' The text is not checked against its language code, and an empty or Nothing text is
        ''' passed through as given.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentshift")>  _
    Public Class PaymentType
        
        ''' <summary>
        ''' As with BankCardIssuer, the id is an opaque string, and the type is distinguished
        ''' separately by the Type enum.
        ''' </summary>
        Private idField As String
        
        Private typeField As PaymentTypeEnum
        
        ''' <summary>
        ''' Serialized as repeated Name elements directly under the payment type, in array order,
        ''' one for each language entry.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private shortNameField As String
        
        ''' <summary>
        ''' The property is declared as [Default] because Default is a Visual Basic keyword, but the
        ''' element name stays Default. Nothing here stops several payment types from having this
        ''' flag set to True at the same time.
        ''' </summary>
        Private defaultField As Boolean
        
        ''' <summary>
        ''' A plain Boolean that is always written, so False means either "not required" or "never
        ''' set"; the two cannot be told apart.
        ''' </summary>
        Private documentCountRequiredField As Boolean
        
        ''' <summary>
        ''' Text rather than a number, so the same string-ordering caution applies as for
        ''' BankCardIssuer.SortOrder.
        ''' </summary>
        Private sortOrderField As String
        
        Private activeField As Boolean
        
        Private tenantIdField As String
        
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
        Public Property Type() As PaymentTypeEnum
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Name")>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Default]() As Boolean
            Get
                Return Me.defaultField
            End Get
            Set
                Me.defaultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentCountRequired() As Boolean
            Get
                Return Me.documentCountRequiredField
            End Get
            Set
                Me.documentCountRequiredField = value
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
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TenantId() As String
            Get
                Return Me.tenantIdField
            End Get
            Set
                Me.tenantIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class GetVersionResponse
        
        ''' <summary>
        ''' AnonymousType makes this the body of the response element itself rather than a named
        ''' schema type, and each member is read straight from that element.
        ''' </summary>
        Private systemNameField As String
        
        Private serviceNameField As String
        
        ''' <summary>
        ''' The three version parts are strings, so compare them numerically, because "10" &lt; "9"
        ''' as text even though 10 &gt; 9 as numbers.
        ''' </summary>
        Private majorVersionField As String
        
        Private minorVersionField As String
        
        Private microVersionField As String
        
        ''' <summary>
        ''' Mapped to xs:dateTime; if a response omits it, the property keeps Date.MinValue, because
        ''' Date is a value type with no Specified flag.
        ''' </summary>
        Private systemDateField As Date
        
        '''<remarks/>
        Public Property SystemName() As String
            Get
                Return Me.systemNameField
            End Get
            Set
                Me.systemNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set
                Me.serviceNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MicroVersion() As String
            Get
                Return Me.microVersionField
            End Get
            Set
                Me.microVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class SetCurrencyRoundingsRequest
        
        ''' <summary>
        ''' Either Rounding may be left as Nothing, and XmlSerializer then omits that element from
        ''' the request entirely.
        ''' </summary>
        Private paymentRoundingField As Rounding
        
        ''' <summary>
        ''' Cash rounding is carried separately from payment rounding, though both use the same
        ''' Rounding shape of unit plus rule.
        ''' </summary>
        Private cashRoundingField As Rounding
        
        '''<remarks/>
        Public Property PaymentRounding() As Rounding
            Get
                Return Me.paymentRoundingField
            End Get
            Set
                Me.paymentRoundingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CashRounding() As Rounding
            Get
                Return Me.cashRoundingField
            End Get
            Set
                Me.cashRoundingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class GetMainCurrencyCodeResponse
        
        ''' <summary>
        ''' When CurrencyCodeSpecified is False, this holds the enum value 0 rather than a received
        ''' code, so read the flag first.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' XmlSerializer sets this to True only when the response actually contains a CurrencyCode
        ''' element, which lets callers tell a missing code apart from one that equals the enum
        ''' value 0.
        ''' </summary>
        Private currencyCodeFieldSpecified As Boolean
        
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
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CurrencyCodeSpecified() As Boolean
            Get
                Return Me.currencyCodeFieldSpecified
            End Get
            Set
                Me.currencyCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class GetCurrencyRoundingsResponse
        
        ''' <summary>
        ''' Mirrors the shape of SetCurrencyRoundingsRequest, so a pair read here can be assigned
        ''' back into a request; either member is Nothing if the response left it out.
        ''' </summary>
        Private paymentRoundingField As Rounding
        
        Private cashRoundingField As Rounding
        
        '''<remarks/>
        Public Property PaymentRounding() As Rounding
            Get
                Return Me.paymentRoundingField
            End Get
            Set
                Me.paymentRoundingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CashRounding() As Rounding
            Get
                ' Returns the stored Rounding reference, so changes made through it affect this
                ' response object too.
                Return Me.cashRoundingField
            End Get
            Set
                Me.cashRoundingField = value
            End Set
        End Property
    End Class
    
End Namespace
