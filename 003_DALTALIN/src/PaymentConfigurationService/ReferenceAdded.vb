' Generated types of the PaymentConfigurationService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PaymentConfigurationService
    
    ''' <summary>
    ''' XmlSerializer writes an enum by its member name, so this type carries exactly one text on
    ''' the wire, Active. Any other text in a reply cannot be read into it, and deserialization
    ''' throws an InvalidOperationException instead of falling back to a default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/commondata")>  _
    Public Enum ActiveFilterEnum
        ''' <summary>
        ''' The only member, so it is also the zero value: a field of this type that is never
        ''' assigned already holds Active and serializes as Active.
        ''' </summary>
        Active
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/common")>  _
    Public Partial Class BankCardIssuersSearchCriteria
        Inherits BaseSearchCriteria
    End Class
    
    ''' <summary>
    ''' A separate type from the PermissionService CurrencyCodeEnum, bound to a different XML
    ''' namespace, although both list the same 213 names in the same order. A CInt cast between the
    ''' two keeps the currency only while the lists stay in step; converting by name through
    ''' [Enum].Parse still works after one of them is reordered.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/commondata")>  _
    Public Enum CurrencyCodeEnum
        ''' <summary>
        ''' Numbering runs in declaration order from ADP = 0 to ZWL = 212. Reordering changes every
        ''' stored integer but not the XML.
        ''' </summary>
        ADP
        ''' <summary>
        ''' Worked count: ADP just above is 0 and AED is 1. Each member below keeps counting by one
        ''' in list order, so a stored integer maps back to the right name only while nothing is
        ''' added or removed above it.
        ''' </summary>
        AED
        ''' <summary>
        ''' AFA = 2 and AFN = 3 on the next line are separate members. Nothing in these types treats
        ''' one as standing in for the other, so equality tests and Select Case branches see two
        ''' different currencies.
        ''' </summary>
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
        ''' <summary>
        ''' AZM = 14 and AZN = 15 are distinct values, as are the other near pairs in this list, and
        ''' they never compare equal.
        ''' </summary>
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
        ''' <summary>
        ''' CHF = 37, counted from ADP at 0.
        ''' </summary>
        CHF
        CLP
        ''' <summary>
        ''' CNY = 39, while RMB further down is 152; both names exist side by side and are compared
        ''' as unrelated members.
        ''' </summary>
        CNY
        COP
        CRC
        CUP
        CVE
        CYP
        CZK
        ''' <summary>
        ''' DEM = 46, FRF = 63 and ITL = 89 remain members alongside EUR = 59, so a reply may still
        ''' carry any of them and each reads back as its own value.
        ''' </summary>
        DEM
        DJF
        DKK
        DOP
        DRP
        DZD
        ''' <summary>
        ''' ECS = 52 and ECU = 53 differ only in the last letter, and each is written under its own
        ''' name.
        ''' </summary>
        ECS
        ECU
        EEK
        EGP
        ERN
        ESP
        ETB
        ''' <summary>
        ''' EUR = 59, and CType(59, CurrencyCodeEnum) gives EUR. If one code were inserted anywhere
        ''' above it, EUR would move to 60 and a stored 59 would read back as ETB.
        ''' </summary>
        EUR
        FIM
        FJD
        FKP
        FRF
        ''' <summary>
        ''' GBP = 64.
        ''' </summary>
        GBP
        GEK
        GEL
        ''' <summary>
        ''' GHC = 67 and GHS = 68 follow each other and remain separate values.
        ''' </summary>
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
        ''' <summary>
        ''' JPY = 92.
        ''' </summary>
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
        ''' <summary>
        ''' RMB = 152, which is not equal to CNY = 39 above even though both are listed.
        ''' </summary>
        RMB
        ROL
        RON
        RSD
        ''' <summary>
        ''' RUB = 156 and RUR = 157 on the next line are distinct members.
        ''' </summary>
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
        ''' <summary>
        ''' TRL = 186, the last member before the bracketed TRY, which therefore takes 187.
        ''' </summary>
        TRL
        ''' <summary>
        ''' The brackets escape the Try keyword; the wire value is "TRY".
        ''' </summary>
        [TRY]
        ''' <summary>
        ''' TTD = 188, one past TRY. From here to ZWL each member keeps its number only as long as
        ''' nothing is inserted above it.
        ''' </summary>
        TTD
        TWD
        TZS
        UAH
        UGS
        UGX
        ''' <summary>
        ''' USD = 194. A stored 194 converts back to USD only while this list keeps its present
        ''' order.
        ''' </summary>
        USD
        UYP
        UYU
        UZS
        VEB
        VEF
        VND
        VUV
        WST
        ''' <summary>
        ''' XAF = 203, XCD = 204, XOF = 205 and XPF = 206 run as a block of four.
        ''' </summary>
        XAF
        XCD
        XOF
        XPF
        YER
        ZAR
        ZMK
        ZRZ
        ZWD
        ''' <summary>
        ''' An integer past the last member, such as 213, still converts to this type without an
        ''' error, but serializing it throws because it matches no name. A code appended here keeps
        ''' every existing number, whereas one inserted in alphabetical order shifts all members
        ''' after it.
        ''' </summary>
        ZWL
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/common")>  _
    Public Partial Class ExchangeRatesSearchCriteria
        Inherits BaseSearchCriteria
    End Class
    
    ''' <summary>
    ''' No XmlEnum attribute renames any member, so a code such as af_ZA is written with its
    ''' underscore, as af_ZA and not af-ZA. The bracketed [as], [in], [is], [or] and [to] escape
    ''' keywords and are written without brackets. Numbering runs aa = 0, ab = 1, af = 2, af_ZA = 3
    ''' and so on in list order. This type is distinct from the PermissionService LanguageCodeEnum,
    ''' and a code outside this list in a reply makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/commondata")>  _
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
    ''' Holds one name, Electronic. Any other payment type text in a reply cannot be read into this
    ''' type, and deserialization throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/commondata")>  _
    Public Enum PaymentTypeEnum
        ''' <summary>
        ''' The only member and the zero value, so an unassigned field already holds Electronic.
        ''' </summary>
        Electronic
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/common")>  _
    Public Partial Class PaymentTypesSearchCriteria
        Inherits BaseSearchCriteria
    End Class
    
    ''' <summary>
    ''' NONE = 0 is what a new field holds, so a rule left unassigned goes out as NONE. The rest
    ''' follow in declaration order: ROUND_LOWER_PRECISION = 1, ROUND_HIGHER_PRECISION = 2,
    ''' ROUND_NEAREST_PRECISION_UP = 3 and ROUND_NEAREST_PRECISION_DOWN = 4. Only the names travel,
    ''' with their underscores unchanged; no rounding is carried out by these types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/payment/v1/commondata")>  _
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
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class GetPaymentTypesRequest
        
        ''' <summary>
        ''' Starts as Nothing, and while it stays Nothing the request body carries no SearchCriteria
        ''' element.
        ''' </summary>
        Private searchCriteriaField As PaymentTypesSearchCriteria
        
        ''' <summary>
        ''' Typed as PaymentTypesSearchCriteria, so the compiler accepts only that class here and
        ''' not a sibling BaseSearchCriteria subclass such as ExchangeRatesSearchCriteria. The
        ''' element takes its name, SearchCriteria, from this property.
        ''' </summary>
        Public Property SearchCriteria() As PaymentTypesSearchCriteria
            Get
                ' Returns the object that was assigned, not a copy, so edits made through the
                ' returned reference change the request as well.
                Return Me.searchCriteriaField
            End Get
            Set
                ' Stores the reference itself, so changes made to the criteria object after
                ' assignment still appear when this request is serialized.
                Me.searchCriteriaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class GetBankCardIssuerByIdResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class GetCurrencyResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class GetPaymentTypeByIdResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveAllBankCardIssuersResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveAllExchangeRatesResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveAllPaymentTypesResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveBankCardIssuerResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveCurrencyResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SaveExchangeRateResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SavePaymentTypeResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SetCurrencyRoundingsResponse
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Partial Class SetMainCurrencyCodeResponse
    End Class
End Namespace
