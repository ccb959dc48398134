Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
    
    ''' <summary>
    ''' Member names are sent as XML text exactly as written, underscores included. Renaming one
    ''' changes the wire value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeSymbologyEnum
        ''' <summary>
        ''' Standard_2Of5 has value 0, so an unassigned BarcodeSymbologyEnum field holds it and is
        ''' serialized under this name rather than being left out.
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
        Other
        ''' <summary>
        ''' QR_Code comes after Other and has value 10. Inserting a member above it would shift that
        ''' integer, but the XML text would stay "QR_Code".
        ''' </summary>
        QR_Code
    End Enum
    
    ''' <summary>
    ''' The XML uses the names. The integer values follow declaration order, so reordering changes
    ''' any stored numbers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Enum ContactGroupSortOrderAttributeEnum
        ''' <summary>
        ''' Name is 0, so a field of this type that is never assigned is serialized as Name.
        ''' </summary>
        Name
        Description
        OwnerId
        ''' <summary>
        ''' GroupOwnerId is 3, the last of the four values.
        ''' </summary>
        GroupOwnerId
    End Enum
    
    ''' <summary>
    ''' Like the group sort order, this enum is declared in the contactmsgs namespace and written to
    ''' XML by name. Its Name member is a separate value, 4 here and 0 in the group enum, so
    ''' converting between the two enums by number gives the wrong member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Enum ContactSortOrderAttributeEnum
        ''' <summary>
        ''' FirstName is 0, which is the value an unassigned field of this type holds.
        ''' </summary>
        FirstName
        LastName
        AdditionalFirstName
        AdditionalLastName
        Name
        Gender
        BirthDate
        Nationality
        Region
        City
        ZipCode
        Email
        Country
        ''' <summary>
        ''' ExternalContactId is 13. The values run from 0 to 13 in declaration order.
        ''' </summary>
        ExternalContactId
    End Enum
    
    ''' <summary>
    ''' The enum is declared under the commondata namespace rather than contactmsgs, so its XML type
    ''' is qualified by that namespace, the same as the barcode and country enums.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactTypeEnum
        ''' <summary>
        ''' A value outside these names makes deserialization of the whole response fail.
        ''' </summary>
        B2C
        ''' <summary>
        ''' B2C is 0, so a ContactTypeEnum field that is never assigned reads as B2C rather than as
        ''' no value. B2B is 1 and Group is 2.
        ''' </summary>
        B2B
        Group
    End Enum
    
    ''' <summary>
    ''' Integer values follow declaration order: AD is 0, AE is 1, and ZW, the last of 241 members,
    ''' is 240. Adding or removing a code shifts every later number, but the XML names stay the
    ''' same.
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
        ''' <summary>
        ''' Counting from AD as 0, [AS] is 11. ToString also returns the name without brackets.
        ''' </summary>
        [AS]
        ''' <summary>
        ''' [AT] is bracketed too, which Visual Basic allows on any identifier. The serialized text
        ''' is still AT.
        ''' </summary>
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
        ''' <summary>
        ''' ZW is 240. A new code appended after it would get 241 and leave every existing number
        ''' unchanged.
        ''' </summary>
        ZW
    End Enum
    
    ''' <summary>
    ''' The completion delegates receive a typed event args object whose Result throws if the call
    ''' failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateContactAddressCompletedEventHandler(ByVal sender As Object, ByVal e As CreateContactAddressCompletedEventArgs)
    
    ''' <summary>
    ''' As with the contact-address handler, e is typed for the add-group-member operation, so a
    ''' handler reads that call's outcome without a cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AddGroupMemberCompletedEventHandler(ByVal sender As Object, ByVal e As AddGroupMemberCompletedEventArgs)
    
    ''' <summary>
    ''' This handler follows the same shape for creating a contact, with e carrying that operation's
    ''' outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateContactCompletedEventHandler(ByVal sender As Object, ByVal e As CreateContactCompletedEventArgs)
    
End Namespace
