Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService

    ''' <summary>
    ''' Enum values travel as member names, not numbers. Each name here is the exact string the
    ''' service uses, so spelling and case must stay as they are. Reading a name not listed here
    ''' throws InvalidOperationException while deserializing, so a new value from the server breaks
    ''' the whole response until this list matches again.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/txlogdata")>  _
    Public Enum BusinessMethodEnum
        ''' <summary>
        ''' Numbering starts at 0 and follows declaration order through rollbackPackage = 70.
        ''' Inserting or moving a member shifts every later number. That matters wherever a value is
        ''' stored, cast or compared as an integer, though not in the XML.
        ''' </summary>
        getVersion
        ''' <summary>
        ''' createContact is 1, so a BusinessMethodEnum variable that was never assigned holds 0 and
        ''' reads as getVersion rather than as "no method". Check for that before trusting a logged
        ''' value.
        ''' </summary>
        createContact
        updateContact
        deleteContact
        createContactAddress
        updateContactAddress
        addGroupMember
        removeGroupMember
        createPermission
        blockPermission
        unblockPermission
        ''' <summary>
        ''' secondaryBlockPermission (11) is its own value, two above blockPermission (9). Code that
        ''' acts on every block of a permission has to name both members, and the same holds for
        ''' each secondary pair below.
        ''' </summary>
        secondaryBlockPermission
        secondaryUnblockPermission
        createPermissionForReservedOrder
        commitTicketProduction
        updatePermission
        cancelReservedOrder
        commitReservedOrder
        createReservedOrder
        updateReservedOrder
        updateOrderAttributes
        createOrder
        createOrderOnline
        cancelOrderItem
        cancelOrderItems
        cancelTicketOrderItems
        ''' <summary>
        ''' cancelOrder is 26. ToString on any member returns its name, which is the same text the
        ''' XML carries, so a logged "cancelOrder" can be matched to the wire without a lookup
        ''' table.
        ''' </summary>
        cancelOrder
        blockIdentification
        secondaryBlockIdentification
        unblockIdentification
        secondaryUnblockIdentification
        replaceTicketItemIdentification
        createSinglePermissionTicket
        createConsumptionItem
        ''' <summary>
        ''' rollbackOrder (34) and rollbackPackage (70) share a prefix but are unrelated values, so
        ''' matching on the start of the name would catch both.
        ''' </summary>
        rollbackOrder
        refundTicketItem
        addTicketItemIdentification
        removeTicketItemIdentification
        reserveItem
        deleteConsumptionItem
        importIdentifications
        ''' <summary>
        ''' Keep updateIdentication spelled exactly as written. Changing even one letter means the
        ''' string the service sends no longer finds a member, and the whole response then fails to
        ''' read.
        ''' </summary>
        updateIdentication
        archiveLog
        chReport
        blockPendingOrders
        checkOnlineStatus
        blocking
        checkOrderConsumptionStatus
        ''' <summary>
        ''' importCatalog here is 48, while CatalogImport in CatalogTimerTypeEnum is 0. The names
        ''' look alike, but they belong to different enums with different numbers, and neither
        ''' converts into the other by name or by integer.
        ''' </summary>
        importCatalog
        importContractorData
        booking
        secondaryBooking
        ''' <summary>
        ''' Both spellings occur: bookUntransferredCancellations has two l's, while cancelation and
        ''' secondaryCancelation have one. Each is matched as written, so string comparisons or
        ''' searches on method names must use each member's own spelling.
        ''' </summary>
        bookUntransferredCancellations
        cancelation
        secondaryCancelation
        getIdentificationPrices
        refund
        replaceIdentifications
        secondaryReplaceIdentifications
        updateStatusOfItem
        resetOrderStatus
        updateConfiguration
        saveContactImage
        deleteContactImage
        getReportForTimeFrame
        getContractorNames
        getPermissionSerialNumbers
        xmppNotification
        inventoryMaintenance
        installPackage
        ''' <summary>
        ''' CType(71, BusinessMethodEnum) compiles and runs, because Visual Basic does not check
        ''' enum ranges. XmlSerializer throws InvalidOperationException when it writes a value with
        ''' no named member, so a bad integer fails only once a request is sent.
        ''' </summary>
        rollbackPackage
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Public Enum CalculationCodeEnum
        ''' <summary>
        ''' Values run from TODAY_SEASON_PRICE = 0 to ALIQUOTE_PRICE = 4. An unassigned field of
        ''' this type reads as TODAY_SEASON_PRICE, which is indistinguishable from a deliberate
        ''' choice.
        ''' </summary>
        TODAY_SEASON_PRICE
        ''' <summary>
        ''' MAXIMUM_SEASON_PRICE is 1 and MINIMUM_SEASON_PRICE is 2. An integer conversion that is
        ''' off by one therefore swaps maximum for minimum without any error.
        ''' </summary>
        MAXIMUM_SEASON_PRICE
        MINIMUM_SEASON_PRICE
        MAIN_FRACTION_SEASON_PRICE
        ''' <summary>
        ''' ALIQUOTE_PRICE at 4 is the top value. CType(5, CalculationCodeEnum) yields a value with
        ''' no name, which ToString returns as "5" and the XML writer rejects.
        ''' </summary>
        ALIQUOTE_PRICE
    End Enum

    ''' <summary>
    ''' The four timer kinds are CatalogImport 0, Order 1, UntransferredCancellations 2 and
    ''' ConsumptionCheck 3. Adding a kind at the end keeps these numbers; adding it anywhere else
    ''' does not.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum CatalogTimerTypeEnum
        ''' <summary>
        ''' This is the zero member, so an unset catalog timer type reads as CatalogImport. Names
        ''' here travel as the exact strings listed.
        ''' </summary>
        CatalogImport
        Order
        UntransferredCancellations
        ConsumptionCheck
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/txlogdata")>  _
    Public Enum CategoryEnum
        ''' <summary>
        ''' Values run from Contact = 0 to BusinessPackage = 10. This enum shares the txlogdata
        ''' namespace with BusinessMethodEnum, but the two are separate types and their numbers do
        ''' not correspond.
        ''' </summary>
        Contact
        Sales
        Permission
        Identification
        ''' <summary>
        ''' Timer (4), SalesTimer (5) and OneShotTimer (6) are three distinct values. A filter meant
        ''' to pick every timer entry must list all three, because nothing in the enum groups them.
        ''' </summary>
        Timer
        SalesTimer
        OneShotTimer
        CatalogUpload
        Contractor
        Report
        ''' <summary>
        ''' BusinessPackage at 10 is the last member, so a category read from storage as 11 or more
        ''' has no name here.
        ''' </summary>
        BusinessPackage
    End Enum

    ''' <summary>
    ''' Handlers receive the outcome of an asynchronous call. Reading e.Result on failure or
    ''' cancellation throws, so test e.Error and e.Cancelled first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CheckConnectivityOfContractorCompletedEventHandler(ByVal sender As Object, ByVal e As CheckConnectivityOfContractorCompletedEventArgs)

    ''' <summary>
    ''' OnlineStatusCheck is 0, Blocking 1 and EmergencyModePriceCalculation 2. Despite the shared
    ''' namespace this is a different type from CatalogTimerTypeEnum: converting through the integer
    ''' maps Order (1) to Blocking (1), and ConsumptionCheck (3) to a value with no member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum ContractorTimerTypeEnum
        ''' <summary>
        ''' This is the zero member, so an unset contractor timer type reads as OnlineStatusCheck.
        ''' </summary>
        OnlineStatusCheck
        Blocking
        EmergencyModePriceCalculation
    End Enum

    ''' <summary>
    ''' The numbers follow the alphabetical order of the codes, for example DE is 54, GB is 74 and
    ''' US is 224. Adding a code in its alphabetical place moves every code after it up by one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Public Enum CountryCodeEnum
        ''' <summary>
        ''' These are ISO 3166 two-letter codes, numbered in declaration order from AD = 0 to ZW =
        ''' 240. Members that collide with Visual Basic reserved words are bracketed. The brackets
        ''' are not part of the name, so [AS] is written as "AS".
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
        AT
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
        ''' <summary>
        ''' The brackets only escape the reserved word; the wire value is "DO".
        ''' </summary>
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
        ''' <summary>
        ''' The brackets only escape the reserved word; the wire value is "IN".
        ''' </summary>
        [IN]
        IO
        IQ
        IR
        ''' <summary>
        ''' Is is a Visual Basic operator keyword, so this member needs brackets. It is 104 and is
        ''' written as "IS".
        ''' </summary>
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
        ''' <summary>
        ''' Me is the keyword for the current instance, hence the brackets. The member is 134 and is
        ''' written as "ME".
        ''' </summary>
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
        ''' Brackets are allowed on any identifier and are never part of the name, so this member,
        ''' 160, is written as "NO".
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
        ST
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
        ''' <summary>
        ''' The brackets only escape the reserved word; the wire value is "TO".
        ''' </summary>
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
        ''' <summary>
        ''' ZW at 240 is the highest value. A stored 241 or more cannot be turned back into a named
        ''' country.
        ''' </summary>
        ZW
    End Enum

    ''' <summary>
    ''' sender is typed Object, so a handler must cast it back to reach the object that raised the
    ''' event. e carries the outcome of this one call only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CreateDataSharingForClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As CreateDataSharingForClientGroupCompletedEventArgs)

    ''' <summary>
    ''' The list mixes current and withdrawn ISO 4217 codes, for example DEM next to EUR. A value
    ''' here does not show that the currency is still in use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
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
        ''' <summary>
        ''' DEM is 46 and EUR is 59, and both serialize without complaint. Nothing in this type
        ''' keeps a withdrawn code out of a request.
        ''' </summary>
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
        ''' <summary>
        ''' GHC (67) and GHS (68) differ by one letter and one number. A typo or an off-by-one
        ''' conversion picks the other code without any error, and the same holds for pairs such as
        ''' ZWD and ZWL.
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
        TTD
        TWD
        TZS
        UAH
        UGS
        UGX
        ''' <summary>
        ''' USD is 194. Enum.Parse of "usd" fails unless ignoreCase is passed, because member names
        ''' match case-sensitively.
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
        ''' ZWL at 212 is the last member. Since no member sets an explicit value, the member count
        ''' is always the last number plus one, here 213.
        ''' </summary>
        ZWL
    End Enum

    ''' <summary>
    ''' This delete has a dedicated args type instead of the plain AsyncCompletedEventArgs that
    ''' DeleteTimerCompletedEventHandler takes. Unlike DeleteTimer, its outcome is therefore not
    ''' limited to Error and Cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteChipTypeCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteChipTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteClientGroupCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteIdentificationTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteMessagesCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteMessagesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeletePluginCompletedEventHandler(ByVal sender As Object, ByVal e As DeletePluginCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeletePointOfSaleCompletedEventHandler(ByVal sender As Object, ByVal e As DeletePointOfSaleCompletedEventArgs)

    ''' <summary>
    ''' This handler takes plain AsyncCompletedEventArgs, because the delete returns no data and
    ''' there is no Result property. Error and Cancelled are the only outcome, and nothing throws on
    ''' failure unless the handler checks them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteTimerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ''' <summary>
    ''' As with the other handlers, e.Result throws on error or cancellation, so branch on e.Error
    ''' first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DeleteUserCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteUserCompletedEventArgs)

    ''' <summary>
    ''' An event of this type can hold several handlers. They run in the order they were added and
    ''' all receive the same e, and if one throws, the later ones do not run.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAccessConfigurationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccessConfigurationsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedCatalogsOfDestinationCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedCatalogsOfDestinationCatalogCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedCatalogsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedCatalogsOfSalesChannelCompletedEventArgs)

    ''' <summary>
    ''' AddHandler adds a subscription every time it runs. Subscribing the same method twice makes
    ''' it run twice per completion, and RemoveHandler takes off one subscription at a time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedClientsOfClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedClientsOfClientGroupCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedContractorsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedContractorsOfDestinationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedContractorsOfIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedContractorsOfIdentificationTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedContractorsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedContractorsOfOrganizationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedDestinationCatalogsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedDestinationsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedDestinationsOfOrganizationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedPluginsOfContractorCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedPluginsOfContractorCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedPluginsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedPluginsOfDestinationCompletedEventArgs)

    ''' <summary>
    ''' Operations with similar results still get separate delegates.
    ''' GetAssignedSalesChannelsOfCatalog and the Destination, Organization and SalesChannel
    ''' variants are separate events, and a handler on one hears nothing from the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedSalesChannelsOfCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedSalesChannelsOfCatalogCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedSalesChannelsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedSalesChannelsOfDestinationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedSalesChannelsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedSalesChannelsOfOrganizationCompletedEventArgs)

    ''' <summary>
    ''' An exception thrown inside the handler is not recorded in e, which reports only how the
    ''' service call ended. The handler's own failures surface at the point where the event is
    ''' raised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedSalesChannelsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedSalesChannelsOfSalesChannelCompletedEventArgs)

    ''' <summary>
    ''' The handler type must match the proxy event exactly. Subscribing a method with a different
    ''' event-args type does not compile.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCatalogInvitationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogInvitationsCompletedEventArgs)

    ''' <summary>
    ''' GetCatalogTimer and GetCatalogTimers are separate operations, each with its own delegate and
    ''' args type. A handler for the single timer never sees the list result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCatalogTimerCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogTimerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCatalogTimersCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogTimersCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCatalogsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetChipTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetChipTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetChipTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetChipTypesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientGroupCompletedEventArgs)

    ''' <summary>
    ''' GetClientGroupType differs from GetClientGroup by one word, and both take the same sender.
    ''' Check the full name when wiring a handler so the right args type is bound.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetClientGroupTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientGroupTypeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetClientGroupTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientGroupTypesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetClientGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientGroupsCompletedEventArgs)

    ''' <summary>
    ''' Every handler on the event gets the same e instance. An object reached through it and
    ''' changed by one handler is therefore seen changed by the handlers that run after it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorSalesChannelsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorSalesChannelsCompletedEventArgs)

    ''' <summary>
    ''' GetContractorSalesChannelsData is a distinct operation from GetContractorSalesChannels and
    ''' has its own event, so subscribing to one does not report completion of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorSalesChannelsDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorSalesChannelsDataCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorTimerCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorTimerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorTimersCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorTimersCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetContractorsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetDestinationCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetDestinationCatalogCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetDestinationCatalogsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDestinationCatalogsCompletedEventArgs)

    ''' <summary>
    ''' A lambda attached with AddHandler can be detached only by passing RemoveHandler the same
    ''' delegate instance. Keep it in a variable of this type when the subscription must end.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As GetDestinationCompletedEventArgs)

End Namespace
