' Generated types of the InventoryService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    ''' <summary>
    ''' Members take values in declaration order: Mandatory 0, Recommended 1, Optional 2. A field of
    ''' this type that is never assigned therefore reads as Mandatory, indistinguishable from a
    ''' deliberate Mandatory. [Optional] carries brackets only because Optional is a Visual Basic
    ''' keyword; XmlSerializer writes and reads the bare text Optional.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum AdditionalProductUsageEnum
    
    '''<remarks/>
    Mandatory
    
    '''<remarks/>
    Recommended
    
    '''<remarks/>
    [Optional]
End Enum
    
    ''' <summary>
    ''' Declares nothing beyond LocationDescriptor, so an instance carries exactly the base members.
    ''' What the subclass adds is a separate .NET type and its own XML type name, which lets code
    ''' tell an area from other location kinds with TypeOf x Is AreaDescriptor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class AreaDescriptor
	Inherits LocationDescriptor
End Class
    
    ''' <summary>
    ''' XmlSerializer maps each member to its exact name as text and compares case-sensitively, so
    ''' the XML must carry Code_128, not CODE_128 or Code128; any other text makes Deserialize throw
    ''' InvalidOperationException. Values follow declaration order, from Standard_2Of5 = 0 to
    ''' QR_Code = 10.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeSymbologyEnum
        ''' <summary>
        ''' Being value 0, Standard_2Of5 is what an unassigned field of this type holds, so a
        ''' symbology that was never set reads as Standard_2Of5.
        ''' </summary>
        Standard_2Of5
        Interleaved_2Of5
        EAN
        UPC
        Code_39
        Code_93
        Code_128
        DataMatrix_2D
        MSI
        ''' <summary>
        ''' Other is 9 but is not the last member: QR_Code follows at 10, so a range test such as
        ''' value &gt;= Other also matches QR_Code, while a test value = Other does not.
        ''' </summary>
        Other
        QR_Code
    End Enum
    
    ''' <summary>
    ''' B2BImage is 0 and B2CImage is 1, so a field left unassigned selects B2BImage. The serialized
    ''' text is the member name as written, mixed case included, and is matched case-sensitively.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BitmapPlaceHolderEnum
    
    '''<remarks/>
    B2BImage
    
    '''<remarks/>
    B2CImage
End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculatePriceCompletedEventHandler(ByVal sender As Object, ByVal e As CalculatePriceCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class CalculatePriceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculatePricesCompletedEventHandler(ByVal sender As Object, ByVal e As CalculatePricesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculateTaxedProductPriceCompletedEventHandler(ByVal sender As Object, ByVal e As CalculateTaxedProductPriceCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class CalculateTaxedProductPriceResponse
    End Class
    
    ''' <summary>
    ''' The XML text is each member's name exactly, upper case with underscores, for example
    ''' MAIN_FRACTION_SEASON_PRICE; because XmlSerializer matches case-sensitively, text such as
    ''' Today_Season_Price fails to deserialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CalculationCodeEnum
        ''' <summary>
        ''' Values run from TODAY_SEASON_PRICE = 0 to ALIQUOTE_PRICE = 4. An unassigned field of
        ''' this type reads as TODAY_SEASON_PRICE, which is indistinguishable from a deliberate
        ''' choice.
        ''' </summary>
        TODAY_SEASON_PRICE
        MAXIMUM_SEASON_PRICE
        MINIMUM_SEASON_PRICE
        MAIN_FRACTION_SEASON_PRICE
        ALIQUOTE_PRICE
    End Enum
    
    ''' <summary>
    ''' PRE_SALES is 0 and POST_PAYMENT is 1, so an unassigned field of this type means PRE_SALES;
    ''' code that needs POST_PAYMENT has to set it explicitly, since nothing here marks a mode as
    ''' unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CalculationModeEnum
    
    '''<remarks/>
    PRE_SALES
    
    '''<remarks/>
    POST_PAYMENT
End Enum
    
    ''' <summary>
    ''' Like AreaDescriptor it adds no members to LocationDescriptor; only its runtime type and XML
    ''' type name set it apart, so behaviour that depends on the location kind has to test the type,
    ''' and turning one descriptor kind into another means building a new instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class CheckpointDescriptor
	Inherits LocationDescriptor
End Class
    
    ''' <summary>
    ''' Default is the only member, value 0, so every field of this type holds Default whether or
    ''' not it was assigned, and XmlSerializer accepts only the text Default for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactDataDeletionModeEnum
        ''' <summary>
        ''' The brackets escape the Visual Basic keyword Default; the member's name, and with it the
        ''' XML text, is Default without brackets.
        ''' </summary>
        [Default]
    End Enum
    
    ''' <summary>
    ''' Declared separately from ContactDataDeletionModeEnum with the same single member Default,
    ''' value 0; the two are distinct types, so a value of one is not a value of the other even
    ''' though their names and numbers match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactImageDeletionModeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Values count from AD = 0 in declaration order, so for example DE is 54, GB is 74, US is 224
    ''' and ZW, the last, is 240. Enum.IsDefined(GetType(CountryCodeEnum), n) is True only for
    ''' integers 0 through 240, and XmlSerializer matches text case-sensitively, so de does not
    ''' match DE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CountryCodeEnum
        ''' <summary>
        ''' Bracketed members such as [AS], [IN] and [NO] only escape Visual Basic keywords and are
        ''' serialized without brackets. A code not listed here makes deserialization fail.
        ''' </summary>
        AD
        AE
        AF
        AG
        AI
        AL
        AM
        AN
        AO
        AQ
        AR
        [AS]
        [AT]
        AU
        AW
        AX
        AZ
        BA
        BB
        BD
        BE
        BF
        BG
        BH
        BI
        BJ
        BM
        BN
        BO
        BR
        BS
        BT
        BV
        BW
        BY
        BZ
        CA
        CC
        CD
        CF
        CG
        CH
        CI
        CK
        CL
        CM
        CN
        CO
        CR
        CU
        CV
        CX
        CY
        CZ
        DE
        DJ
        DK
        DM
        [DO]
        DZ
        EC
        EE
        EG
        EH
        ER
        ES
        ET
        FI
        FJ
        FK
        FM
        FO
        FR
        GA
        GB
        GD
        GE
        GF
        GH
        GI
        GL
        GM
        GN
        GP
        GQ
        GR
        GS
        GT
        GU
        GW
        GY
        HK
        HM
        HN
        HR
        HT
        HU
        ID
        IE
        IL
        [IN]
        IO
        IQ
        IR
        [IS]
        IT
        JM
        JO
        JP
        KE
        KG
        KH
        KI
        KM
        KN
        KP
        KR
        KW
        KY
        KZ
        LA
        LB
        LC
        LI
        LK
        LR
        LS
        LT
        LU
        LV
        LY
        MA
        MC
        MD
        [ME]
        MG
        MH
        MK
        ML
        MM
        MN
        MO
        MP
        MQ
        MR
        MS
        MT
        MU
        MV
        MW
        MX
        MY
        MZ
        NA
        NC
        NE
        NF
        NG
        NI
        NL
        [NO]
        NP
        NR
        NU
        NZ
        OM
        PA
        PE
        PF
        PG
        PH
        PK
        PL
        PM
        PN
        PR
        PS
        PT
        PW
        PY
        QA
        RE
        RO
        RS
        RU
        RW
        SA
        SB
        SC
        SD
        SE
        SG
        SH
        SI
        SJ
        SK
        SL
        SM
        SN
        SO
        SR
        [ST]
        SV
        SY
        SZ
        TC
        TD
        TF
        TG
        TH
        TJ
        TK
        TL
        TM
        TN
        [TO]
        TR
        TT
        TV
        TW
        TZ
        UA
        UG
        UM
        US
        UY
        UZ
        VA
        VC
        VE
        VG
        VI
        VN
        VU
        WF
        WS
        YE
        YT
        ZA
        ZM
        ZW
    End Enum
    
    ''' <summary>
    ''' As integers, EUR is 59, GBP 64, CHF 37 and USD 194. Codes sharing a prefix, such as TRL and
    ''' TRY, ZWD and ZWL, or MZM and MZN, are separate members that never compare equal. As with
    ''' CountryCodeEnum, text not listed here makes XmlSerializer throw while deserializing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CurrencyCodeEnum
        ''' <summary>
        ''' Numbering runs in declaration order from ADP = 0 to ZWL = 212. Reordering changes every
        ''' stored integer but not the XML.
        ''' </summary>
        ADP
        AED
        AFA
        AFN
        ALL
        AMD
        ANG
        AOA
        AOK
        ARA
        ARS
        ATS
        AUD
        AWG
        AZM
        AZN
        BAD
        BAM
        BBD
        BDT
        BEF
        BGL
        BGN
        BHD
        BIF
        BMD
        BND
        BOB
        BRL
        BRR
        BSD
        BWP
        BYR
        BZD
        CAD
        CDF
        CDP
        CHF
        CLP
        CNY
        COP
        CRC
        CUP
        CVE
        CYP
        CZK
        DEM
        DJF
        DKK
        DOP
        DRP
        DZD
        ECS
        ECU
        EEK
        EGP
        ERN
        ESP
        ETB
        EUR
        FIM
        FJD
        FKP
        FRF
        GBP
        GEK
        GEL
        GHC
        GHS
        GIP
        GMD
        GNF
        GRD
        GTQ
        GWP
        GYD
        HKD
        HNL
        HRD
        HRK
        HTG
        HUF
        IDR
        IEP
        ILS
        INR
        IQD
        IRR
        ISK
        ITL
        JMD
        JOD
        JPY
        KES
        KGS
        KHR
        KIS
        KMF
        KPW
        KRW
        KWD
        KYD
        KZT
        LAK
        LBP
        LKR
        LRD
        LSL
        LTL
        LUF
        LVL
        LYD
        MAD
        MDL
        MGA
        MGF
        MKD
        MMK
        MNC
        MNT
        MOP
        MRO
        MTL
        MUR
        MVR
        MWK
        MXN
        MXP
        MYR
        MZM
        MZN
        NGN
        NIC
        NIO
        NIS
        NLG
        NOK
        NPR
        NZD
        OMR
        PAB
        PEI
        PEN
        PES
        PGK
        PHP
        PKR
        PLN
        PLZ
        PTE
        PYG
        QAR
        RMB
        ROL
        RON
        RSD
        RUB
        RUR
        RWF
        SAR
        SBD
        SCR
        SDG
        SDP
        SEK
        SGD
        SHP
        SIT
        SKK
        SLL
        SOS
        SRD
        SRG
        STD
        SUR
        SVC
        SYP
        SZL
        THB
        TJR
        TJS
        TMM
        TMT
        TND
        TOP
        TPE
        TRL
        ''' <summary>
        ''' The brackets escape the Try keyword; the wire value is "TRY".
        ''' </summary>
        [TRY]
        ''' <summary>
        ''' Numbering continues past the bracketed TRY without a gap: TRL is 186, TRY 187 and TTD
        ''' 188, so the brackets leave the numbering unchanged.
        ''' </summary>
        TTD
        TWD
        TZS
        UAH
        UGS
        UGX
        USD
        UYP
        UYU
        UZS
        VEB
        VEF
        VND
        VUV
        WST
        XAF
        XCD
        XOF
        XPF
        YER
        ZAR
        ZMK
        ZRZ
        ZWD
        ZWL
    End Enum
    
    ''' <summary>
    ''' Default is 0 and Monday through Sunday are 1 through 7. System.DayOfWeek numbers Sunday 0
    ''' and Monday 1 through Saturday 6, so a plain integer cast between the two types agrees for
    ''' Monday to Saturday but turns Sunday (7) into an unnamed DayOfWeek value and DayOfWeek.Sunday
    ''' (0) into Default; Sunday needs mapping by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum DayOfWeekEnum
        ''' <summary>
        ''' Default, value 0, is what an unassigned field holds; it equals none of the seven weekday
        ''' members, so a test for a weekday must not treat it as one.
        ''' </summary>
        [Default]
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
        Sunday
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Partial Class DeliveryType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Partial Class ETicketStatus
    End Class
    
    ''' <summary>
    ''' Only Default is declared, so Enum.GetValues(GetType(FontStyleEnum)) returns a single value
    ''' and XmlSerializer rejects any text other than Default, while Enum.Parse still accepts a
    ''' numeric string such as "5" and returns an unnamed value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FontStyleEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' A third member-less LocationDescriptor subclass beside AreaDescriptor and
    ''' CheckpointDescriptor; a GateDescriptor holds the same data as the other two and differs only
    ''' in runtime type and XML type name, so code choosing behaviour by location kind must test for
    ''' each type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class GateDescriptor
	Inherits LocationDescriptor
End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Partial Class GeoCoordinate
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetAccessLocationsOfContractorCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccessLocationsOfContractorCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetAccessLocationsOfContractorRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetAttributeTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetAttributeTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetAttributeTypeRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetAttributeTypeResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetAttributeTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAttributeTypesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetAttributeTypesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCatalogInfoForProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogInfoForProductCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogInfoForProductRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogInfoForProductResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCatalogInfosCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogInfosCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogInfosRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCatalogVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogVersionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogVersionRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogVersionResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCatalogWithAllProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogWithAllProductsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogWithAllProductsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetCatalogWithAllProductsResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetConsumerCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumerCategoriesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetConsumerCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumerCategoryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetConsumerCategoryRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetConsumerCategoryResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContractorCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetContractorRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetContractorResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContractorSystemAvailabilityStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorSystemAvailabilityStatusCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetContractorSystemAvailabilityStatusRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetContractorSystemAvailabilityStatusResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContractorsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetContractorsRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetDynamicPricingRuleCompletedEventHandler(ByVal sender As Object, ByVal e As GetDynamicPricingRuleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetDynamicPricingRuleRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetDynamicPricingRuleResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetETicketInfoForProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetETicketInfoForProductCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetETicketInfoForProductRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetETicketInfoForProductResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationTypesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetIdentificationTypesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPriceCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceCategoriesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPriceCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceCategoryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPriceCategoryRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPriceCategoryResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPriceListCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPriceListRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPriceListResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPriceListsCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceListsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPriceListsRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPrintMaskCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrintMaskCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPrintMaskRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPrintMaskResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPrintMasksCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrintMasksCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetPrintMasksRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCategoriesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCategoryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductCategoryRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductCategoryResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductsRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductsWithPricesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsWithPricesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetProductsWithPricesI18nCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsWithPricesI18nCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductsWithPricesI18nRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetProductsWithPricesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetSupportedGenericIdentificationTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSupportedGenericIdentificationTypesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetSupportedGenericIdentificationTypesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTaxModelCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxModelCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTaxModelRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTaxModelResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTaxModelsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxModelsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTaxModelsRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketDefinitionMandatoryDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketDefinitionMandatoryDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketMediaCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketMediaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketMediaProductAssignmentsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketMediaProductAssignmentsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTicketMediaProductAssignmentsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTicketMediaRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTicketMediaResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketMediasCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketMediasCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTicketMediasRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTimePeriodCompletedEventHandler(ByVal sender As Object, ByVal e As GetTimePeriodCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTimePeriodRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTimePeriodResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTimePeriodsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTimePeriodsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetTimePeriodsRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetValidityCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As GetValidityCategoriesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetValidityCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetValidityCategoryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetValidityCategoryRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Partial Class GetValidityCategoryResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Has no members, so every instance serializes to the same empty element and there is nothing
    ''' to fill in before sending one. AnonymousType:=True marks it as the inline type of an element
    ''' in the schema rather than a named schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetVersionRequest
    End Class
    
    ''' <summary>
    ''' XmlSerializer fills an instance through its public read-write properties, each a plain
    ''' pass-through to a private field with no validation, so each String property stays Nothing
    ''' when the reply lacks its element; SystemDate behaves differently because Date is a value
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetVersionResponse
        
        ''' <summary>
        ''' Version parts are strings, so compare them as text only with care. As text, "10" sorts
        ''' before "9", so parse the parts to numbers before ordering versions.
        ''' </summary>
        Private systemNameField As String
        
        ''' <summary>
        ''' Nothing until a reply carries the element or a caller sets ServiceName; nothing in this
        ''' class relates it to SystemName.
        ''' </summary>
        Private serviceNameField As String
        
        ''' <summary>
        ''' Integer.TryParse returns False for text that is not a whole number, such as an empty
        ''' string or 2a, so code ordering versions must decide what to do when a part does not
        ''' parse.
        ''' </summary>
        Private majorVersionField As String
        
        ''' <summary>
        ''' The minor part orders versions only when their major parts are equal: 2.10 comes after
        ''' 2.9, but 3.1 comes after 2.10 because of the major part alone.
        ''' </summary>
        Private minorVersionField As String
        
        ''' <summary>
        ''' May be Nothing; String.Join(".", major, minor, micro) writes Nothing as an empty
        ''' segment, giving text such as 2.10. with a trailing dot.
        ''' </summary>
        Private microVersionField As String
        
        ''' <summary>
        ''' If the element is absent this keeps DateTime.MinValue rather than Nothing.
        ''' </summary>
        Private systemDateField As Date
        
        ''' <summary>
        ''' Stored apart from the major, minor and micro parts; nothing in this class keeps them
        ''' consistent, so a reply may carry any combination.
        ''' </summary>
        Private systemVersionField As String
        
        ''' <summary>
        ''' Kept as text, so a value such as 007 keeps its leading zeros, which converting to a
        ''' number would drop; two build numbers that are equal as numbers can therefore differ as
        ''' strings.
        ''' </summary>
        Private systemBuildNumberField As String
        
        '''<remarks/>
        Public Property SystemName() As String
            Get
                ' Returns the field as stored, with no default substituted: Nothing when the reply
                ' had no such element.
                Return Me.systemNameField
            End Get
            Set
                ' Accepts any value, including Nothing and the empty string, with no trimming or
                ' checks; the two stay distinct, since XmlSerializer omits a Nothing value but
                ' writes an empty element for the empty string.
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
                ' Returns the text as received, so "02" and "2" are different values here even
                ' though both parse to 2.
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
                ' Returns the stored Date with its Kind; compare it with Date.Now or Date.UtcNow
                ' only after bringing both to the same kind, or the comparison is off by the local
                ' UTC offset.
                Return Me.systemDateField
            End Get
            Set
                ' Stores the value unchanged; XmlSerializer writes a Date of Kind Unspecified
                ' without an offset, one of Kind Utc with a Z suffix and one of Kind Local with
                ' the local offset.
                Me.systemDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemVersion() As String
            Get
                ' Returns the overall version text exactly as received; it is not built from
                ' MajorVersion, MinorVersion and MicroVersion.
                Return Me.systemVersionField
            End Get
            Set
                Me.systemVersionField = value
            End Set
        End Property
        
        '''<remarks/>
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
    ''' One member, Default, value 0. An integer other than 0 cast to this type gives an unnamed
    ''' value whose ToString is just the digits, for example "3", and XmlSerializer throws when
    ''' asked to write such a value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum GraphicsUnitEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Only Default exists; Enum.IsDefined(GetType(ImageTypeEnum), 1) is False, so an integer taken
    ''' from storage or input needs that check before it is cast and sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImageTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Sixteen members numbered in declaration order from NO_SYSTEM = 0 to ASPI_9 = 15, so an
    ''' unassigned field reads as NO_SYSTEM. Numeric order does not follow the name suffixes:
    ''' VINAYA_4 is 4 and CLASSIC_4 is 5, and EMAIL (6) sits between CLASSIC_4 and CLASSIC_6 (7), so
    ''' comparisons with &lt; or &gt; say nothing about the suffixes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImplementationEnum
        
        '''<remarks/>
        NO_SYSTEM
        
        '''<remarks/>
        CLASSIC_2_5
        
        '''<remarks/>
        CLASSIC_3_0
        
        '''<remarks/>
        VINAYA_3_0
        
        '''<remarks/>
        VINAYA_4
        
        '''<remarks/>
        CLASSIC_4
        
        '''<remarks/>
        EMAIL
        
        '''<remarks/>
        CLASSIC_6
        
        '''<remarks/>
        VINAYA_6
        
        '''<remarks/>
        CLASSIC_7
        
        '''<remarks/>
        CLASSIC_8
        
        '''<remarks/>
        CLASSIC_9
        
        '''<remarks/>
        CLASSIC_9_1
        
        '''<remarks/>
        ASPI_7
        
        '''<remarks/>
        ASPI_8
        
        '''<remarks/>
        ASPI_9
    End Enum
    
    ''' <summary>
    ''' Ski 0, Parking 1, Other 2; an unassigned field reads as Ski. Of the declared members, only
    ''' Other passes the test value &gt; Parking.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImplementationSubTypeEnum
        
        '''<remarks/>
        Ski
        
        '''<remarks/>
        Parking
        
        '''<remarks/>
        Other
    End Enum
    
    ''' <summary>
    ''' IncludeInSchema:=False keeps this enum out of exported XML schema. Enums of this shape are
    ''' what XmlSerializer's XmlChoiceIdentifierAttribute reads to learn which of several
    ''' alternative elements holds a value; here the names pick SalesChannelId (0) or
    ''' SalesChannelName (1), and each member name must match its element name exactly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum Item1ChoiceType
        SalesChannelId
        SalesChannelName
    End Enum
    
    ''' <summary>
    ''' Same shape as Item1ChoiceType for a different choice: PointOfSaleId is 0 and PointOfSaleName
    ''' is 1, so an identifier field left unassigned selects the Id element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        PointOfSaleId
        PointOfSaleName
    End Enum
    
    ''' <summary>
    ''' Members count from aa = 0 in declaration order. The XML text is the member name exactly, so
    ''' region variants carry an underscore, as in de_DE; turning a .NET culture name such as de-DE
    ''' into a member means replacing the hyphen before Enum.TryParse finds it. Bracketed names such
    ''' as [in], [is], [or] and [to] only escape Visual Basic keywords.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LanguageCodeEnum
        
        '''<remarks/>
        aa
        
        '''<remarks/>
        ab
        
        '''<remarks/>
        af
        
        '''<remarks/>
        af_ZA
        
        '''<remarks/>
        am
        
        '''<remarks/>
        ar
        
        '''<remarks/>
        ar_AE
        
        '''<remarks/>
        ar_BH
        
        '''<remarks/>
        ar_DZ
        
        '''<remarks/>
        ar_EG
        
        '''<remarks/>
        ar_IQ
        
        '''<remarks/>
        ar_JO
        
        '''<remarks/>
        ar_KW
        
        '''<remarks/>
        ar_LB
        
        '''<remarks/>
        ar_LY
        
        '''<remarks/>
        ar_MA
        
        '''<remarks/>
        ar_OM
        
        '''<remarks/>
        ar_QA
        
        '''<remarks/>
        ar_SA
        
        '''<remarks/>
        ar_SD
        
        '''<remarks/>
        ar_SY
        
        '''<remarks/>
        ar_TN
        
        '''<remarks/>
        ar_YE
        
        '''<remarks/>
        [as]
        
        '''<remarks/>
        ay
        
        '''<remarks/>
        az
        
        '''<remarks/>
        az_AZ_Cyrl
        
        '''<remarks/>
        az_AZ_Latn
        
        '''<remarks/>
        ba
        
        '''<remarks/>
        be
        
        '''<remarks/>
        be_BY
        
        '''<remarks/>
        bg
        
        '''<remarks/>
        bg_BG
        
        '''<remarks/>
        bh
        
        '''<remarks/>
        bi
        
        '''<remarks/>
        bn
        
        '''<remarks/>
        bo
        
        '''<remarks/>
        br
        
        '''<remarks/>
        ca
        
        '''<remarks/>
        ca_ES
        
        '''<remarks/>
        co
        
        '''<remarks/>
        cs
        
        '''<remarks/>
        cs_CZ
        
        '''<remarks/>
        cy
        
        '''<remarks/>
        da
        
        '''<remarks/>
        da_DK
        
        '''<remarks/>
        de
        
        '''<remarks/>
        de_AT
        
        '''<remarks/>
        de_CH
        
        '''<remarks/>
        de_DE
        
        '''<remarks/>
        de_LI
        
        '''<remarks/>
        de_LU
        
        '''<remarks/>
        dz
        
        '''<remarks/>
        el
        
        '''<remarks/>
        el_CY
        
        '''<remarks/>
        el_GR
        
        '''<remarks/>
        en
        
        '''<remarks/>
        en_AU
        
        '''<remarks/>
        en_BZ
        
        '''<remarks/>
        en_CA
        
        '''<remarks/>
        en_CB
        
        '''<remarks/>
        en_GB
        
        '''<remarks/>
        en_IE
        
        '''<remarks/>
        en_IN
        
        '''<remarks/>
        en_JM
        
        '''<remarks/>
        en_MT
        
        '''<remarks/>
        en_NZ
        
        '''<remarks/>
        en_PH
        
        '''<remarks/>
        en_SG
        
        '''<remarks/>
        en_TT
        
        '''<remarks/>
        en_US
        
        '''<remarks/>
        en_ZA
        
        '''<remarks/>
        en_ZW
        
        '''<remarks/>
        eo
        
        '''<remarks/>
        es
        
        '''<remarks/>
        es_AR
        
        '''<remarks/>
        es_BO
        
        '''<remarks/>
        es_CL
        
        '''<remarks/>
        es_CO
        
        '''<remarks/>
        es_CR
        
        '''<remarks/>
        es_DO
        
        '''<remarks/>
        es_EC
        
        '''<remarks/>
        es_ES
        
        '''<remarks/>
        es_GT
        
        '''<remarks/>
        es_HN
        
        '''<remarks/>
        es_MX
        
        '''<remarks/>
        es_NI
        
        '''<remarks/>
        es_PA
        
        '''<remarks/>
        es_PE
        
        '''<remarks/>
        es_PR
        
        '''<remarks/>
        es_PY
        
        '''<remarks/>
        es_SV
        
        '''<remarks/>
        es_US
        
        '''<remarks/>
        es_UY
        
        '''<remarks/>
        es_VE
        
        '''<remarks/>
        et
        
        '''<remarks/>
        et_EE
        
        '''<remarks/>
        eu
        
        '''<remarks/>
        eu_ES
        
        '''<remarks/>
        fa
        
        '''<remarks/>
        fa_IR
        
        '''<remarks/>
        fi
        
        '''<remarks/>
        fi_FI
        
        '''<remarks/>
        fj
        
        '''<remarks/>
        fo
        
        '''<remarks/>
        fo_FO
        
        '''<remarks/>
        fr
        
        '''<remarks/>
        fr_BE
        
        '''<remarks/>
        fr_CA
        
        '''<remarks/>
        fr_CH
        
        '''<remarks/>
        fr_FR
        
        '''<remarks/>
        fr_LU
        
        '''<remarks/>
        fr_MC
        
        '''<remarks/>
        fy
        
        '''<remarks/>
        ga
        
        '''<remarks/>
        ga_IE
        
        '''<remarks/>
        gd
        
        '''<remarks/>
        gl
        
        '''<remarks/>
        gl_ES
        
        '''<remarks/>
        gn
        
        '''<remarks/>
        gu
        
        '''<remarks/>
        gu_IN
        
        '''<remarks/>
        ha
        
        '''<remarks/>
        he
        
        '''<remarks/>
        he_IL
        
        '''<remarks/>
        hi
        
        '''<remarks/>
        hi_IN
        
        '''<remarks/>
        hr
        
        '''<remarks/>
        hr_HR
        
        '''<remarks/>
        hu
        
        '''<remarks/>
        hu_HU
        
        '''<remarks/>
        hy
        
        '''<remarks/>
        hy_AM
        
        '''<remarks/>
        ia
        
        '''<remarks/>
        id
        
        '''<remarks/>
        id_ID
        
        '''<remarks/>
        ie
        
        '''<remarks/>
        ik
        
        '''<remarks/>
        [in]
        
        '''<remarks/>
        in_ID
        
        '''<remarks/>
        [is]
        
        '''<remarks/>
        is_IS
        
        '''<remarks/>
        it
        
        '''<remarks/>
        it_CH
        
        '''<remarks/>
        it_IT
        
        '''<remarks/>
        iw
        
        '''<remarks/>
        iw_IL
        
        '''<remarks/>
        ja
        
        '''<remarks/>
        ja_JP
        
        '''<remarks/>
        ji
        
        '''<remarks/>
        jw
        
        '''<remarks/>
        ka
        
        '''<remarks/>
        ka_GE
        
        '''<remarks/>
        kk
        
        '''<remarks/>
        kk_KZ
        
        '''<remarks/>
        kl
        
        '''<remarks/>
        km
        
        '''<remarks/>
        kn
        
        '''<remarks/>
        kn_IN
        
        '''<remarks/>
        ko
        
        '''<remarks/>
        ko_KR
        
        '''<remarks/>
        ks
        
        '''<remarks/>
        ku
        
        '''<remarks/>
        ky
        
        '''<remarks/>
        ky_KG
        
        '''<remarks/>
        la
        
        '''<remarks/>
        ln
        
        '''<remarks/>
        lo
        
        '''<remarks/>
        lt
        
        '''<remarks/>
        lt_LT
        
        '''<remarks/>
        lv
        
        '''<remarks/>
        lv_LV
        
        '''<remarks/>
        mg
        
        '''<remarks/>
        mi
        
        '''<remarks/>
        mk
        
        '''<remarks/>
        mk_MK
        
        '''<remarks/>
        ml
        
        '''<remarks/>
        mn
        
        '''<remarks/>
        mn_MN
        
        '''<remarks/>
        mo
        
        '''<remarks/>
        mr
        
        '''<remarks/>
        mr_IN
        
        '''<remarks/>
        ms
        
        '''<remarks/>
        ms_BN
        
        '''<remarks/>
        ms_MY
        
        '''<remarks/>
        mt
        
        '''<remarks/>
        mt_MT
        
        '''<remarks/>
        my
        
        '''<remarks/>
        na
        
        '''<remarks/>
        ne
        
        '''<remarks/>
        nl
        
        '''<remarks/>
        nl_BE
        
        '''<remarks/>
        nl_NL
        
        '''<remarks/>
        no
        
        '''<remarks/>
        no_NO
        
        '''<remarks/>
        oc
        
        '''<remarks/>
        om
        
        '''<remarks/>
        [or]
        
        '''<remarks/>
        pa
        
        '''<remarks/>
        pa_IN
        
        '''<remarks/>
        pl
        
        '''<remarks/>
        pl_PL
        
        '''<remarks/>
        ps
        
        '''<remarks/>
        pt
        
        '''<remarks/>
        pt_BR
        
        '''<remarks/>
        pt_PT
        
        '''<remarks/>
        qu
        
        '''<remarks/>
        rm
        
        '''<remarks/>
        rn
        
        '''<remarks/>
        ro
        
        '''<remarks/>
        ro_RO
        
        '''<remarks/>
        ru
        
        '''<remarks/>
        ru_RU
        
        '''<remarks/>
        rw
        
        '''<remarks/>
        sa
        
        '''<remarks/>
        sa_IN
        
        '''<remarks/>
        sd
        
        '''<remarks/>
        sg
        
        '''<remarks/>
        sh
        
        '''<remarks/>
        si
        
        '''<remarks/>
        sk
        
        '''<remarks/>
        sk_SK
        
        '''<remarks/>
        sl
        
        '''<remarks/>
        sl_SI
        
        '''<remarks/>
        sm
        
        '''<remarks/>
        sn
        
        '''<remarks/>
        so
        
        '''<remarks/>
        sq
        
        '''<remarks/>
        sq_AL
        
        '''<remarks/>
        sr
        
        '''<remarks/>
        sr_BA
        
        '''<remarks/>
        sr_CS
        
        '''<remarks/>
        sr_ME
        
        '''<remarks/>
        sr_RS
        
        '''<remarks/>
        sr_SP_Cyrl
        
        '''<remarks/>
        sr_SP_Latn
        
        '''<remarks/>
        ss
        
        '''<remarks/>
        st
        
        '''<remarks/>
        su
        
        '''<remarks/>
        sv
        
        '''<remarks/>
        sv_FI
        
        '''<remarks/>
        sv_SE
        
        '''<remarks/>
        sw
        
        '''<remarks/>
        sw_KE
        
        '''<remarks/>
        ta
        
        '''<remarks/>
        ta_IN
        
        '''<remarks/>
        te
        
        '''<remarks/>
        te_IN
        
        '''<remarks/>
        tg
        
        '''<remarks/>
        th
        
        '''<remarks/>
        th_TH
        
        '''<remarks/>
        ti
        
        '''<remarks/>
        tk
        
        '''<remarks/>
        tl
        
        '''<remarks/>
        tn
        
        '''<remarks/>
        [to]
        
        '''<remarks/>
        tr
        
        '''<remarks/>
        tr_TR
        
        '''<remarks/>
        ts
        
        '''<remarks/>
        tt
        
        '''<remarks/>
        tt_RU
        
        '''<remarks/>
        tw
        
        '''<remarks/>
        uk
        
        '''<remarks/>
        uk_UA
        
        '''<remarks/>
        ur
        
        '''<remarks/>
        ur_PK
        
        '''<remarks/>
        uz
        
        '''<remarks/>
        uz_UZ_Cyrl
        
        '''<remarks/>
        uz_UZ_Latn
        
        '''<remarks/>
        vi
        
        '''<remarks/>
        vi_VN
        
        '''<remarks/>
        vo
        
        '''<remarks/>
        wo
        
        '''<remarks/>
        xh
        
        '''<remarks/>
        yo
        
        '''<remarks/>
        zh
        
        '''<remarks/>
        zh_CHS
        
        '''<remarks/>
        zh_CHT
        
        '''<remarks/>
        zh_CN
        
        '''<remarks/>
        zh_HK
        
        '''<remarks/>
        zh_MO
        
        '''<remarks/>
        zh_SG
        
        '''<remarks/>
        zh_TW
        
        '''<remarks/>
        zu
    End Enum
    
    ''' <summary>
    ''' Declares only Default (0); a Select Case over a value of this type can reach only one named
    ''' case, and any other integer cast into it is unnamed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LogicalOperatorEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Single member Default, value 0; XmlSerializer accepts only the text Default for this type
    ''' and throws on any other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum NoOptionalMandatoryEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PathAliasEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PriceTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PrintMaskUsageEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ProductGroupTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ProductNatureEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ProductTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Partial Class PropertyValue
    End Class
    
    ''' <summary>
    ''' Default (0) is its sole value, so an unassigned field and an explicit Default are the same
    ''' value and cannot be told apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RelationalOperatorEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RelationalTermDateTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RelationalTermEnumClassEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RelationalTermObjectClassEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RelationalTermTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RootAliasEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' NONE 0, ROUND_LOWER_PRECISION 1, ROUND_HIGHER_PRECISION 2, ROUND_NEAREST_PRECISION_UP 3,
    ''' ROUND_NEAREST_PRECISION_DOWN 4. An unassigned field reads as NONE, and the XML text is the
    ''' exact upper-case name, matched case-sensitively.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum RoundingRuleEnum
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        ROUND_LOWER_PRECISION
        
        '''<remarks/>
        ROUND_HIGHER_PRECISION
        
        '''<remarks/>
        ROUND_NEAREST_PRECISION_UP
        
        '''<remarks/>
        ROUND_NEAREST_PRECISION_DOWN
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum StringAlignmentEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' No FlagsAttribute is applied, so XmlSerializer reads and writes a single member name rather
    ''' than a space-separated list, and Default (0) is the only value it accepts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum StringFormatFlagEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Unrelated to CountryCodeEnum: it declares only Default, so a country code cannot be carried
    ''' over by name, and Enum.Parse(GetType(TaxRateCountryCodeEnum), "DE") throws
    ''' ArgumentException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TaxRateCountryCodeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Partial Class TaxRateType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TemporalValueUnitEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TextPlaceHolderEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TextPrintItemConditionEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TicketEraseModeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TicketMediaTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ValidationTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Day 0, Hour 1, Minute 2, Month 3, Point 4, Season 5, Usage 6, ValuePoint 7, Week 8, Year 9.
    ''' Numbers follow declaration order, not the length of the units, so Month (3) is below Week
    ''' (8) and numeric comparisons cannot rank durations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ValueUnitEnum
        Day
        Hour
        Minute
        Month
        ''' <summary>
        ''' Point (4) and ValuePoint (7) are separate members; a test against Point does not match
        ''' ValuePoint.
        ''' </summary>
        Point
        Season
        Usage
        ValuePoint
        Week
        Year
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculatePriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values the asynchronous call produced; Result reads only element 0, and any
        ''' further elements are never read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these; consumers receive an instance
        ''' through CalculatePriceCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the base constructor call to come first;
            ' AsyncCompletedEventArgs keeps exception, cancelled and userState and exposes them as
            ' Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' Stores a reference to the caller's array, not a copy, so later changes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CalculatePriceResponse
            Get
                ' Runs before the array is touched: if Error is set it throws
                ' TargetInvocationException with the original exception as InnerException,
                ' otherwise if Cancelled is True it throws InvalidOperationException. Error is
                ' checked first, so a call that both failed and was cancelled reports the failure,
                ' and whatever results holds after a failure is never indexed.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when element 0 is Nothing; on success it is a
                ' CalculatePriceResponse, whose CalculatedPrice property may itself be Nothing. An
                ' object of any other type throws InvalidCastException.
                Return CType(Me.results(0),CalculatePriceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculatePricesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Unlike CalculatePriceCompletedEventArgs, whose result is a response object, this class's
        ''' result is an array of CalculatedProductPrice.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CalculatedProductPrice()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must already be a CalculatedProductPrice() array or an array of a
                ' derived element type; an Object() holding CalculatedProductPrice items fails
                ' with InvalidCastException. A Nothing element gives Nothing, so handlers test for
                ' both Nothing and an empty array.
                Return CType(Me.results(0),CalculatedProductPrice())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculateTaxedProductPriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The parameters match those of every other completed-args constructor in this file; the
        ''' only type-specific part of the class is the cast in Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CalculateTaxedProductPriceResponse
            Get
                ' A handler that checks e.Error and e.Cancelled first never reaches this throw;
                ' reading Result without those checks turns a failed call into a
                ' TargetInvocationException at the point of reading.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CalculateTaxedProductPriceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccessLocationsOfContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, so outside code reaches the outcome only through Result and its checks.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAccessLocationsOfContractorResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Recomputed on each read: every access re-runs the check and the cast and returns
                ' the same object, not a copy, so changes one handler makes are seen by the next.
                Return CType(Me.results(0),GetAccessLocationsOfContractorResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAttributeTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState is whatever token the caller passed when starting the call; when several calls
        ''' share one handler, UserState is how the handler tells which call completed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAttributeTypeResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing when element 0 is Nothing; an empty results array instead throws
                ' IndexOutOfRangeException, and a results of Nothing throws
                ' NullReferenceException, since the index is taken directly.
                Return CType(Me.results(0),GetAttributeTypeResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAttributeTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as GetAttributeTypeCompletedEventArgs, but Result is typed
        ''' GetAttributeTypesResponse; the two are not interchangeable, because each delegate type
        ''' names its own args class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAttributeTypesResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast is still checked at run time under Option Strict Off: a
                ' GetAttributeTypeResponse in element 0 would throw InvalidCastException here.
                Return CType(Me.results(0),GetAttributeTypesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCatalogResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' On success e.Result.Catalog gives the catalog; both Result and its Catalog
                ' property can be Nothing, so a chain such as e.Result.Catalog needs two Nothing
                ' checks.
                Return CType(Me.results(0),GetCatalogResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogInfoForProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCatalogInfoForProductResponse
            Get
                ' Cancellation is checked only after Error, so with Error Nothing and Cancelled
                ' True this throws InvalidOperationException and element 0 is never read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCatalogInfoForProductResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCatalogInfosResponse
            Get
                ' Each read of Result repeats this check, so in a cancelled handler every access
                ' throws, not just the first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCatalogInfosResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCatalogVersionResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' On success Result.CatalogVersion is a String from the reply, or Nothing if the
                ' reply lacked it; nothing here parses or orders it.
                Return CType(Me.results(0),GetCatalogVersionResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogWithAllProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCatalogWithAllProductsResponse
            Get
                ' Because the thrown TargetInvocationException wraps the original, a catch block
                ' wanting the service's error must look at ex.InnerException, which is the same
                ' object as e.Error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCatalogWithAllProductsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetConsumerCategoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' exception is Nothing for a call that completed normally; a non-Nothing exception makes
        ''' Result throw regardless of what results holds.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetConsumerCategoriesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetConsumerCategoriesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetConsumerCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetConsumerCategoryResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is a GetConsumerCategoryResponse; a GetConsumerCategoriesResponse in
                ' element 0 would throw InvalidCastException here.
                Return CType(Me.results(0),GetConsumerCategoryResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContractorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetContractorResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' On success read Result.Contractor; it is Nothing when the reply had no
                ' Contractor element.
                Return CType(Me.results(0),GetContractorResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContractorSystemAvailabilityStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetContractorSystemAvailabilityStatusResponse
            Get
                ' UserState is available even when this throws, so a handler can read e.UserState
                ' to identify the failed call before deciding whether to read Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContractorSystemAvailabilityStatusResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContractorsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' exception, cancelled and userState are handed to the base unchanged; this class adds
            ' no state besides results.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetContractorsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContractorsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDynamicPricingRuleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetDynamicPricingRuleResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast, not converted: CType throws InvalidCastException when the
                ' object is not a GetDynamicPricingRuleResponse.
                Return CType(Me.results(0),GetDynamicPricingRuleResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetETicketInfoForProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetETicketInfoForProductResponse
            Get
                ' Failure and cancellation throw instead of returning Nothing, so a Nothing Result
                ' always means the call completed without error and without a response object.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetETicketInfoForProductResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The args hold on to this array, and everything it references, for as long as a
            ' handler keeps the args object.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetIdentificationTypesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetIdentificationTypesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceCategoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPriceCategoriesResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' e.Result is a GetPriceCategoriesResponse; its single-item counterpart is
                ' GetPriceCategoryCompletedEventArgs, whose Result has a different type.
                Return CType(Me.results(0),GetPriceCategoriesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPriceCategoryResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPriceCategoryResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPriceListResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' On success Result.PriceList holds the list, or Nothing when the reply lacked it;
                ' test both Result and PriceList.
                Return CType(Me.results(0),GetPriceListResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceListsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPriceListsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPriceListsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPrintMaskCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPrintMaskResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same GetPrintMaskResponse object on every read, so copying it out of
                ' the args is not needed to keep it after the handler returns.
                Return CType(Me.results(0),GetPrintMaskResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPrintMasksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPrintMasksResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' GetPrintMasksResponse here versus GetPrintMaskResponse in the class above: the
                ' plural and singular results are different types and do not cast into each other.
                Return CType(Me.results(0),GetPrintMasksResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductCategoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetProductCategoriesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetProductCategoriesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetProductCategoryResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A handler for this event must take GetProductCategoryCompletedEventArgs; the
                ' plural GetProductCategoriesCompletedEventArgs does not fit its delegate.
                Return CType(Me.results(0),GetProductCategoryResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetProductResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing only when the call succeeded and element 0 is Nothing; any error or
                ' cancellation has already thrown above.
                Return CType(Me.results(0),GetProductResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetProductGroupsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetProductGroupsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetProductsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns a GetProductsResponse, not an array, so product items are reached
                ' through that response object rather than directly.
                Return CType(Me.results(0),GetProductsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductsWithPricesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProductData()
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is a ProductData() array taken straight from element 0; a Nothing element
                ' yields Nothing, so loops guard against Nothing as well as an empty array.
                Return CType(Me.results(0),ProductData())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductsWithPricesI18nCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Has the same Result type, ProductData(), as GetProductsWithPricesCompletedEventArgs, yet
        ''' is a separate class, so a handler written for one does not match the other's delegate
        ''' signature.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProductData()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ProductData())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSupportedGenericIdentificationTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SupportedGenericIdentificationType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a SupportedGenericIdentificationType() array; an Object()
                ' array holding such items throws InvalidCastException.
                Return CType(Me.results(0),SupportedGenericIdentificationType())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxModelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTaxModelResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetTaxModelResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxModelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TaxModel()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast follows array covariance: an array whose declared element type derives
                ' from TaxModel casts, an Object() array does not.
                Return CType(Me.results(0),TaxModel())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketDefinitionMandatoryDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PropertyValue()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns a PropertyValue() array, possibly empty or Nothing; an element count of
                ' zero still means the call succeeded.
                Return CType(Me.results(0),PropertyValue())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketMediaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTicketMediaResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetTicketMediaResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketMediaProductAssignmentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TicketMediaProductAssignment()
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty TicketMediaProductAssignment() array and Nothing both mean no
                ' assignments were returned; code iterating them has to handle both.
                Return CType(Me.results(0),TicketMediaProductAssignment())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketMediasCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTicketMediasResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is the GetTicketMediasResponse object itself, not an array, unlike the
                ' array results of some neighbouring classes.
                Return CType(Me.results(0),GetTicketMediasResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTimePeriodCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTimePeriodResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetTimePeriodResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTimePeriodsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTimePeriodsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Like the other plural results here, GetTimePeriodsResponse is a distinct type
                ' from GetTimePeriodResponse and cannot be cast to it.
                Return CType(Me.results(0),GetTimePeriodsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetValidityCategoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetValidityCategoriesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetValidityCategoriesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetValidityCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetValidityCategoryResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The check above means a Nothing Result here never signals failure; failures
                ' reach the caller only as exceptions.
                Return CType(Me.results(0),GetValidityCategoryResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetVersionResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' On success Result is the GetVersionResponse above: strings that stay Nothing
                ' when absent, plus SystemDate as a Date.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class
End Namespace
