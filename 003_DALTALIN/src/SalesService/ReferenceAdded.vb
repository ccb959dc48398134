' Generated types of the SalesService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class AbortProductionOfPendingOrderRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class AbortProductionOfPendingOrderResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AddContactToShiftTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As AddContactToShiftTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AddTicketItemIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As AddTicketItemIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class AddTicketItemIdentificationResponse
    End Class
    
    ''' <summary>
    ''' BarcodeDirectionEnum has a single member, so its only value is 0, written as Default. Any
    ''' other text for this type in a v16 response makes the XmlSerializer throw while reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeDirectionEnum
        ''' <summary>
        ''' The brackets escape the Default keyword; they are not part of the wire value.
        ''' </summary>
        [Default]
    End Enum
    
    ''' <summary>
    ''' Values follow declaration order, from Standard_2Of5 = 0 through QR_Code = 10. With no
    ''' XmlEnumAttribute, the member names are the wire values exactly as spelled, underscores
    ''' included, so Code_128 is sent as Code_128; matching is case-sensitive.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeSymbologyEnum
        ''' <summary>
        ''' Standard_2Of5 is 0, so it is also the value of any variable of this type that is never
        ''' assigned.
        ''' </summary>
        Standard_2Of5
        Interleaved_2Of5
        EAN
        UPC
        Code_39
        Code_93
        ''' <summary>
        ''' Code_128 is 6: Standard_2Of5 0, Interleaved_2Of5 1, EAN 2, UPC 3, Code_39 4, Code_93 5.
        ''' </summary>
        Code_128
        DataMatrix_2D
        MSI
        ''' <summary>
        ''' Other (9) comes before QR_Code (10). A member appended after QR_Code keeps every
        ''' existing number, while one inserted before Other would shift Other and QR_Code up by
        ''' one.
        ''' </summary>
        Other
        QR_Code
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BlockIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As BlockIdentificationCompletedEventArgs)
    
    ''' <summary>
    ''' Cancelation 0, Refund 1, Copy 2, NewCard 3, User 4, so an unassigned reason reads as
    ''' Cancelation. The spelling with one l is the wire value itself; renaming the member would
    ''' stop it matching the XML text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BlockingReasonEnum
    
    '''<remarks/>
    Cancelation
    
    '''<remarks/>
    Refund
    
    '''<remarks/>
    Copy
    
    '''<remarks/>
    NewCard
    
    '''<remarks/>
    User
End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculateConsumptionPriceCompletedEventHandler(ByVal sender As Object, ByVal e As CalculateConsumptionPriceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculateOrderItemPriceCompletedEventHandler(ByVal sender As Object, ByVal e As CalculateOrderItemPriceCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CalculateOrderItemPriceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculateOrderPriceCompletedEventHandler(ByVal sender As Object, ByVal e As CalculateOrderPriceCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CalculateOrderPriceResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CalculateRefundAmountCompletedEventHandler(ByVal sender As Object, ByVal e As CalculateRefundAmountCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CalculateRefundAmountResponse
    End Class
    
    ''' <summary>
    ''' CheckDataCarrierReturnCodeEnum carries only Default (0), so an unassigned field of this type
    ''' already holds its one legal value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CheckDataCarrierReturnCodeEnum
        [Default]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CheckDataCarrierReturnCompletedEventHandler(ByVal sender As Object, ByVal e As CheckDataCarrierReturnCompletedEventArgs)
    
    ''' <summary>
    ''' Same single-member shape; a response value other than Default cannot be read into this
    ''' status type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CheckDataCarrierReturnStatusEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' This unit type holds only Default, whereas ValueUnitEnum starts at Day. The two therefore
    ''' match neither by number nor by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum CheckDataCarrierReturnValueUnitEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CommitPendingOrderRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CommitReservedOrderRequest
        Public OrderId As String
    End Class
    
    ''' <summary>
    ''' Members number from AD = 0 upward in alphabetical order, one per code, ending at ZW = 240
    ''' (241 members in all). Serialization matches by name, so the integers matter only where a
    ''' value is stored or compared as a number. An unassigned variable holds AD.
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
        ''' <summary>
        ''' AE is 1 because AD takes 0; each following member is one more than the one above.
        ''' </summary>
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
        ''' <summary>
        ''' [AS] is 11 and [AT] 12; the brackets change neither the number nor the name sent.
        ''' </summary>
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
        ''' <summary>
        ''' CH is 41.
        ''' </summary>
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
        ''' <summary>
        ''' DE is 54; inserting any code alphabetically before it would make it 55 and shift every
        ''' stored integer from there on.
        ''' </summary>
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
        ''' <summary>
        ''' GB is 74.
        ''' </summary>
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
        ''' <summary>
        ''' [IN] is 100.
        ''' </summary>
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
        ''' <summary>
        ''' [NO] is 160.
        ''' </summary>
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
        ''' <summary>
        ''' US is 224.
        ''' </summary>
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
        ''' <summary>
        ''' ZW closes the list at 240; a code appended after it keeps all earlier numbers unchanged.
        ''' </summary>
        ZW
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateConsumptionItemCompletedEventHandler(ByVal sender As Object, ByVal e As CreateConsumptionItemCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CreateConsumptionItemResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CreateOrderCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CreatePendingOrderRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CreatePendingOrderResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CreateReservedOrderRequest
        Public Order As Order
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateSinglePermissionTicketCompletedEventHandler(ByVal sender As Object, ByVal e As CreateSinglePermissionTicketCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class CreateSinglePermissionTicketResponse
    End Class
    
    ''' <summary>
    ''' Several codes that share a prefix appear as separate members, for example TRL and TRY, or
    ''' ZWD and ZWL. Each round-trips only under its own name. An unassigned variable of this type
    ''' holds ADP, the 0 member.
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
        ''' <summary>
        ''' AED is 1, since ADP takes 0; from here through TRL each member is one more than the line
        ''' above.
        ''' </summary>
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
        ''' <summary>
        ''' CHF is 37.
        ''' </summary>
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
        ''' <summary>
        ''' EUR is 59.
        ''' </summary>
        EUR
        FIM
        FJD
        FKP
        FRF
        ''' <summary>
        ''' GBP is 64.
        ''' </summary>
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
        ''' <summary>
        ''' JPY is 92.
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
        ''' <summary>
        ''' TRL is 186, and the bracketed TRY after it is 187; both are accepted as distinct values.
        ''' </summary>
        TRL
        ''' <summary>
        ''' The brackets escape the Try keyword; the wire value is "TRY".
        ''' </summary>
        [TRY]
        ''' <summary>
        ''' TTD is 188; the summary lines around TRY do not affect the numbering.
        ''' </summary>
        TTD
        TWD
        TZS
        UAH
        UGS
        UGX
        ''' <summary>
        ''' USD is 194, so a code inserted anywhere before it would move USD to 195.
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
        ''' Appending a code after ZWL keeps every stored integer; inserting one earlier shifts all
        ''' members that follow it.
        ''' </summary>
        ZWL
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class DeleteConsumptionItemRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class DeleteConsumptionItemResponse
    End Class
    
    ''' <summary>
    ''' DeliveryModeEnum has one member, Pickup. It is 0 and therefore also the value of any field
    ''' of this type left unassigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum DeliveryModeEnum
        Pickup
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Partial Class DeliveryType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DetermineAvailableContingentCompletedEventHandler(ByVal sender As Object, ByVal e As DetermineAvailableContingentCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Partial Class ETicketStatus
    End Class
    
    ''' <summary>
    ''' This is a plain enum without FlagsAttribute: DtaNumberPrintedOn 0, HybridCard 1,
    ''' NotPrintable 2, WebShopUsageOnly 3. The values are sequential, not bits, so combining them
    ''' with Or does not keep both. For example, HybridCard Or NotPrintable gives 3, which is
    ''' WebShopUsageOnly, and DtaNumberPrintedOn, being 0, cannot be detected with And.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FlexSpaceCardFlagsEnum
        DtaNumberPrintedOn
        HybridCard
        ''' <summary>
        ''' This NotPrintable is 2 and belongs to FlexSpaceCardFlagsEnum. FlexSpaceThermalTypeEnum
        ''' has its own NotPrintable at 0, so always qualify the member with its enum name.
        ''' </summary>
        NotPrintable
        WebShopUsageOnly
    End Enum
    
    ''' <summary>
    ''' IsoId1Laminated 0, IsoId1Paper 1, IsoId1Plastics 2, KeyRing 3, KeyWrist 4; an unassigned
    ''' structure reads as IsoId1Laminated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FlexSpaceStructureEnum
        IsoId1Laminated
        IsoId1Paper
        IsoId1Plastics
        KeyRing
        KeyWrist
    End Enum
    
    ''' <summary>
    ''' NotPrintable 0 through ThermoReWriteStripe 5. Because NotPrintable is 0, an unassigned
    ''' thermal type reads as not printable rather than as any printable kind.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FlexSpaceThermalTypeEnum
        ''' <summary>
        ''' OneTimePrintableFullSize is 1, and the three ThermoReWrite kinds are 3, 4 and 5.
        ''' </summary>
        NotPrintable
        OneTimePrintableFullSize
        OneTimePrintablePartialSize
        ThermoReWriteFullSize
        ThermoReWritePartialSize
        ThermoReWriteStripe
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetAllIdentificationConsumptionPricesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllIdentificationConsumptionPricesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetAllIdentificationConsumptionPricesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetDynamicPricingRuleCompletedEventHandler(ByVal sender As Object, ByVal e As GetDynamicPricingRuleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetDynamicPricingRuleRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetDynamicPricingRuleResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetETicketInfosCompletedEventHandler(ByVal sender As Object, ByVal e As GetETicketInfosCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetETicketInfosRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetIdentificationRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetIdentificationResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetIdentificationSerialNumberRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationStatusCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetIdentificationStatusResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetIdentificationsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrderRequest
        ''' <summary>
        ''' Serialized as the OrderId child of the GetOrderRequest element; left as Nothing, no
        ''' OrderId element is written.
        ''' </summary>
        Public OrderId As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrderResponse
        ''' <summary>
        ''' Filled from the Order child of the response. It stays Nothing when the response carries
        ''' no Order element, so check it before use.
        ''' </summary>
        Public Order As Order
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetOrdersCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrdersCompressedPagedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrdersCompressedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrdersPagedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetOrdersRequest
        ''' <summary>
        ''' The element name comes from the field, OrderSearchCriteria, while its content is an
        ''' OrderSearchCriteriaExt; renaming the field renames the XML element.
        ''' </summary>
        Public OrderSearchCriteria As OrderSearchCriteriaExt
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetReservedOrdersCompletedEventHandler(ByVal sender As Object, ByVal e As GetReservedOrdersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetReservedOrdersPagedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetReservedOrdersRequest
        ''' <summary>
        ''' Uses the same OrderSearchCriteriaExt type as GetOrdersRequest, serialized under the same
        ''' element name inside GetReservedOrdersRequest.
        ''' </summary>
        Public OrderSearchCriteria As OrderSearchCriteriaExt
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetTicketItemDetailsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class GetTicketItemDetailsResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Has no members, so an instance serializes as an empty element in the v16 salesmsgs
    ''' namespace. AnonymousType keeps the class name itself out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetVersionRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub IdentificationFeasibilityCheckCompletedEventHandler(ByVal sender As Object, ByVal e As IdentificationFeasibilityCheckCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class IdentificationFeasibilityCheckRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class IdentificationFeasibilityCheckResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Partial Class IdentificationReplacementStatus
    End Class
    
    ''' <summary>
    ''' IdentificationStatusEnum holds only Default (0), so a response with any other status text
    ''' for this type cannot be read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum IdentificationStatusEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Shares its name with the ImageTypeEnum of SalesConfigurationService but is a different type
    ''' in the v16 commondata namespace. Each serializes under its own XML namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImageTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' IncludeInSchema:=false keeps this enum out of generated schemas. With no XmlEnumAttribute,
    ''' the member names SalesChannelId (0) and SalesChannelName (1) are the XML values the
    ''' serializer matches, so they must stay spelled exactly as they are.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum Item1ChoiceType
        SalesChannelId
        SalesChannelName
    End Enum
    
    ''' <summary>
    ''' Same pattern as Item1ChoiceType for the point-of-sale pair: PointOfSaleId is 0 and
    ''' PointOfSaleName 1, so an unassigned value equals PointOfSaleId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        PointOfSaleId
        PointOfSaleName
    End Enum
    
    ''' <summary>
    ''' Member names are the wire values as written, underscores included. For example, de_CH is
    ''' sent as de_CH, so a hyphenated tag such as de-CH, or the same letters in another case,
    ''' matches no member and deserialization fails. Bracketed members only escape keywords.
    ''' Numbering runs from aa = 0 in declaration order, so an unassigned value is aa.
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
    ''' ConditionalCreate 0, Create 1, Delete 2, Read 3, Update 4, in alphabetical order. A variable
    ''' of this type that is never assigned holds ConditionalCreate, not Read, so a read has to be
    ''' set explicitly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LayerActionEnum
        ConditionalCreate
        Create
        ''' <summary>
        ''' Delete is 2, between Create and Read, so ordering by number does not group the writing
        ''' actions apart from Read.
        ''' </summary>
        Delete
        Read
        Update
    End Enum
    
    ''' <summary>
    ''' LifeCycleStateEnum only ever holds Default (0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LifeCycleStateEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' OrderElementTypeEnum has Default as its only value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum OrderElementTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' OrderSortOrderAttributeEnum holds just Default, so no other sort attribute can be expressed
    ''' through this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum OrderSortOrderAttributeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' OrderTypeEnum: Default (0) is the single value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum OrderTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Blocked 0, Consumed 1, NONE 2. NONE is not the zero value, so an unassigned status is
    ''' Blocked. The upper-case NONE is the exact wire text and matching is case-sensitive, so None
    ''' or none in a response would not deserialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PermissionStatusEnum
        Blocked
        Consumed
        NONE
    End Enum
    
    ''' <summary>
    ''' PermissionTypeEnum carries only Default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PermissionTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' ReadPositionEnum carries only Default (0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ReadPositionEnum
        [Default]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RefundTicketItemCompletedEventHandler(ByVal sender As Object, ByVal e As RefundTicketItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RemoveTicketItemIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveTicketItemIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class RemoveTicketItemIdentificationResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class ReplacePendingOrderResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReplaceTicketItemIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As ReplaceTicketItemIdentificationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReserveItemCompletedEventHandler(ByVal sender As Object, ByVal e As ReserveItemCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class ReserveItemResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReturnCheckedDataCarriersCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnCheckedDataCarriersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReturnDataCarriersCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnDataCarriersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class RollbackOrderRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class RollbackOrderResponse
    End Class
    
    ''' <summary>
    ''' Sold 0, Canceled 1, CanceledAndRejected 2, CanceledAndTransferred 3, Reserved 4, so an
    ''' unassigned status reads as Sold. The three canceled states are distinct members; a test
    ''' against Canceled alone does not match 2 or 3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum SalesStatusEnum
        Sold
        Canceled
        CanceledAndRejected
        CanceledAndTransferred
        ''' <summary>
        ''' Reserved is 4, the last value; a status appended after it keeps the existing numbers.
        ''' </summary>
        Reserved
    End Enum
    
    ''' <summary>
    ''' TicketSideEnum has Default as its one member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TicketSideEnum
        [Default]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UnblockIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As UnblockIdentificationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateContactOfOrderItemCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateContactOfOrderItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateContactOfTicketItemCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateContactOfTicketItemCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class UpdateOrderAttributesRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class UpdateOrderAttributesResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class UpdateOrderItemAttributesResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class UpdateReservedOrderRequest
        ''' <summary>
        ''' Serialized as the Order child of the UpdateReservedOrderRequest element, carrying the
        ''' whole Order object as CreateReservedOrderRequest does; Nothing omits the element.
        ''' </summary>
        Public Order As Order
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class UpdateTicketItemAttributesResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Partial Class ValidateIdentificationResponse
        ''' <summary>
        ''' This is a value-type field, so it can never be Nothing. If the response omits
        ''' ValidationResult, the field keeps its default of OK (0).
        ''' </summary>
        Public ValidationResult As IdentificationValidationEnum
    End Class
    
    ''' <summary>
    ''' Day 0, Hour 1, Minute 2, Month 3, Point 4, Season 5, Usage 6, ValuePoint 7, Week 8, Year 9,
    ''' in alphabetical order. The numeric order therefore says nothing about length: Month (3) is
    ''' below Week (8). An unassigned unit is Day.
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
        ''' Point, Usage and ValuePoint share this enum with the time units, so a unit value is not
        ''' always a duration.
        ''' </summary>
        Point
        Season
        Usage
        ValuePoint
        Week
        Year
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AbortProductionOfPendingOrderCompletedEventHandler(ByVal sender As Object, ByVal e As AbortProductionOfPendingOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderItemCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderItemWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderItemWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderItemsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderItemsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderItemsWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderItemsWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelOrderWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelReservedOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CancelReservedOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelReservedOrderWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelReservedOrderWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelTicketOrderItemsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelTicketOrderItemsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CancelTicketOrderItemsWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelTicketOrderItemsWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CommitPendingOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CommitPendingOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CommitReservedOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CommitReservedOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateOrderWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CreateOrderWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreatePendingOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CreatePendingOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateReservedOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CreateReservedOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateReservedOrderWithPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As CreateReservedOrderWithPaymentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DeleteConsumptionItemCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteConsumptionItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationSerialNumberCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetOrderCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetOrdersCompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersCompressedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetOrdersCompressedPagedCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersCompressedPagedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetOrdersPagedCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersPagedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetReservedOrdersPagedCompletedEventHandler(ByVal sender As Object, ByVal e As GetReservedOrdersPagedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketItemDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketItemDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetTicketItemsByStatusChangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetTicketItemsByStatusChangeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub IdentificationPinFeasibilityCheckCompletedEventHandler(ByVal sender As Object, ByVal e As IdentificationPinFeasibilityCheckCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ProductIdentificationFeasibilityCheckCompletedEventHandler(ByVal sender As Object, ByVal e As ProductIdentificationFeasibilityCheckCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReplacePendingOrderCompletedEventHandler(ByVal sender As Object, ByVal e As ReplacePendingOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RollbackOrderCompletedEventHandler(ByVal sender As Object, ByVal e As RollbackOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub SearchTicketItemCompletedEventHandler(ByVal sender As Object, ByVal e As SearchTicketItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateOrderAttributesCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateOrderAttributesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateOrderItemAttributesCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateOrderItemAttributesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateReservedOrderCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateReservedOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateTicketItemAttributesCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTicketItemAttributesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ValidateIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As ValidateIdentificationCompletedEventArgs)
    
    ''' <summary>
    ''' OK 0, IdentificationNotRegistered 1, IdentificationBlocked 2; OK is the only value that is
    ''' 0, which makes it the default for ValidateIdentificationResponse.ValidationResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum IdentificationValidationEnum
        OK
        IdentificationNotRegistered
        IdentificationBlocked
    End Enum
End Namespace
