' Generated types of the PermissionService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService
    
    ''' <summary>
    ''' Members of the HistoryEntry base are serialized first, then the ones declared here in
    ''' declaration order: ReleaseCounter, PassageCounter, the four localized-text arrays and
    ''' ChangedPoints. ReleaseCounter and ChangedPoints carry Specified flags that show whether they
    ''' are present; PassageCounter has none and is always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class AccessHistoryEntry
    Inherits HistoryEntry
    
    ''' <summary>
    ''' Unsigned 64-bit, holding 0 to 18446744073709551615; a negative number converted into it
    ''' throws an OverflowException instead of wrapping around.
    ''' </summary>
    Private releaseCounterField As ULong
    
    ''' <summary>
    ''' The serializer sets this True when it reads a ReleaseCounter element and leaves it False
    ''' otherwise. ReleaseCounter = 0 with this flag False therefore means the counter was missing,
    ''' not zero.
    ''' </summary>
    Private releaseCounterFieldSpecified As Boolean
    
    ''' <summary>
    ''' Has no Specified companion. On writing, 0 is sent like any other value; on reading, a
    ''' missing element leaves 0, which cannot be told apart from a real zero.
    ''' </summary>
    Private passageCounterField As ULong
    
    ''' <summary>
    ''' The four LocalizedText arrays start as Nothing and stay Nothing when their wrapper element
    ''' is absent from a message, so code must test for Nothing before looping over them.
    ''' </summary>
    Private leftLocationNameField() As LocalizedText
    
    Private leftLocationDescriptionField() As LocalizedText
    
    Private enteredLocationNameField() As LocalizedText
    
    Private enteredLocationDescriptionField() As LocalizedText
    
    ''' <summary>
    ''' Backing for ChangedPoints; it means something only together with changedPointsFieldSpecified
    ''' below.
    ''' </summary>
    Private changedPointsField As ULong
    
    ''' <summary>
    ''' Set True by the serializer whenever a ChangedPoints element was read.
    ''' </summary>
    Private changedPointsFieldSpecified As Boolean
    
    ''' <summary>
    ''' Assigning a value here does not touch ReleaseCounterSpecified. Unless that flag is also set
    ''' True, the value is left out of the message without any error.
    ''' </summary>
    Public Property ReleaseCounter() As ULong
        Get
            Return Me.releaseCounterField
        End Get
        Set
            Me.releaseCounterField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag off the wire, while the serializer still pairs it with
    ''' ReleaseCounter through the Specified suffix. Renaming either property alone breaks the
    ''' pairing, and ReleaseCounter is then written every time.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReleaseCounterSpecified() As Boolean
        Get
            Return Me.releaseCounterFieldSpecified
        End Get
        Set
            Me.releaseCounterFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Always written, including 0, because there is no PassageCounterSpecified.
    ''' </summary>
    Public Property PassageCounter() As ULong
        Get
            Return Me.passageCounterField
        End Get
        Set
            Me.passageCounterField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The wrapper element stays in the permission namespace while its items are in the common
    ''' namespace, where LocalizedText is declared. If the item namespace is changed, items
    ''' arriving in the other namespace are skipped on reading and the array comes back without
    ''' them.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property LeftLocationName() As LocalizedText()
        Get
            Return Me.leftLocationNameField
        End Get
        Set
            Me.leftLocationNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A Nothing array leaves out the LeftLocationDescription wrapper entirely, whereas a
    ''' zero-length array writes the wrapper with no items. On reading, an empty wrapper gives a
    ''' zero-length array.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property LeftLocationDescription() As LocalizedText()
        Get
            Return Me.leftLocationDescriptionField
        End Get
        Set
            Me.leftLocationDescriptionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Independent of the two Left arrays: a message may hold entered names without descriptions,
    ''' or the reverse, and the arrays can differ in length.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property EnteredLocationName() As LocalizedText()
        Get
            Return Me.enteredLocationNameField
        End Get
        Set
            Me.enteredLocationNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written after EnteredLocationName and before ChangedPoints because the serializer follows
    ''' declaration order; moving this property changes the element order in the message.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
    Public Property EnteredLocationDescription() As LocalizedText()
        Get
            Return Me.enteredLocationDescriptionField
        End Get
        Set
            Me.enteredLocationDescriptionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written only while ChangedPointsSpecified is True. As a ULong it has no negative values, so
    ''' CULng(-5) throws rather than producing a value to send.
    ''' </summary>
    Public Property ChangedPoints() As ULong
        Get
            Return Me.changedPointsField
        End Get
        Set
            Me.changedPointsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Must be set True along with ChangedPoints for the value to be sent. After a read, it reports
    ''' whether the element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ChangedPointsSpecified() As Boolean
        Get
            Return Me.changedPointsFieldSpecified
        End Get
        Set
            Me.changedPointsFieldSpecified = value
        End Set
    End Property
End Class
    
    ''' <summary>
    ''' Values follow declaration order, BLOCKED = 0 up to OPEN = 7, so a field never assigned reads
    ''' as BLOCKED. Names with underscores, such as GRANTED_NO_ENTRY, are written exactly as
    ''' spelled, and text not in this list makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum AccessInfoEnum
        ''' <summary>
        ''' The zero value, held by any unassigned field of this type.
        ''' </summary>
        BLOCKED
        DENIED
        FORCED
        FREEPASSAGE
        ''' <summary>
        ''' GRANTED = 4 and GRANTED_NO_ENTRY = 5 on the next line are separate values, so a test for
        ''' GRANTED does not match GRANTED_NO_ENTRY.
        ''' </summary>
        GRANTED
        GRANTED_NO_ENTRY
        MANUAL
        ''' <summary>
        ''' OPEN = 7 is the last member; a value appended after it would take 8 without shifting the
        ''' others.
        ''' </summary>
        OPEN
    End Enum
    
    ''' <summary>
    ''' Values run from Standard_2Of5 = 0 to QR_Code = 10 in declaration order. Underscores stay in
    ''' the wire names, so Code_128 is written as Code_128. The list is not alphabetical: QR_Code
    ''' comes after Other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeSymbologyEnum
        ''' <summary>
        ''' The zero value. BarcodeBlock.BarcodeSymbology has no Specified flag, so a block whose
        ''' symbology is never set goes out as Standard_2Of5.
        ''' </summary>
        Standard_2Of5
        Interleaved_2Of5
        EAN
        UPC
        Code_39
        Code_93
        ''' <summary>
        ''' Code_128 = 6, counted from Standard_2Of5 at 0.
        ''' </summary>
        Code_128
        DataMatrix_2D
        MSI
        ''' <summary>
        ''' Other = 9, just before QR_Code = 10. A member inserted above here would move QR_Code to
        ''' 11 in any stored integer form.
        ''' </summary>
        Other
        QR_Code
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BlockPermissionCompletedEventHandler(ByVal sender As Object, ByVal e As BlockPermissionCompletedEventArgs)
    
    ''' <summary>
    ''' Cancelation = 0, Refund = 1, Copy = 2, NewCard = 3 and User = 4. The member name is the wire
    ''' text, so the spelling Cancelation, with one l, must stay exactly as it is for values to
    ''' round-trip.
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
    Public Delegate Sub BulkUpdatePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As BulkUpdatePermissionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CommitTicketProductionCompletedEventHandler(ByVal sender As Object, ByVal e As CommitTicketProductionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CommitTicketProductionRequest
        ''' <summary>
        ''' Both choices are strings, so ItemElementName alone decides the element name. With
        ''' ItemElementName = PermissionSerialNumber and Item = "A1", the request carries a
        ''' PermissionSerialNumber element holding A1. The text "ItemElementName" in the attribute
        ''' must match the member below, and Item = Nothing writes neither element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)), System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)), System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> Public Item As String
        ''' <summary>
        ''' Defaults to PermissionId, the zero value of ItemChoiceType1, so a request that sets only
        ''' Item sends it as a PermissionId even when it holds a serial number. On reading, the
        ''' serializer sets this to the element it found.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> Public ItemElementName As ItemChoiceType1
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CommitTicketProductionResponse
    End Class
    
    ''' <summary>
    ''' Name = 0, Description = 1, OwnerId = 2 and GroupOwnerId = 3. This Name is a different value
    ''' from the Name in ContactSortOrderAttributeEnum, which is 4 in its own type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactGroupSortOrderAttributeEnum
        Name
        Description
        OwnerId
        GroupOwnerId
    End Enum
    
    ''' <summary>
    ''' One member, Default, so Default is the only value this type can hold or receive; any other
    ''' text in a reply makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactPermissionSortOrderAttributeEnum
        ''' <summary>
        ''' Bracketed because Default is a keyword; the wire value is Default, without brackets.
        ''' </summary>
        [Default]
    End Enum
    
    ''' <summary>
    ''' Fourteen members, FirstName = 0 to ExternalContactId = 13, so a sort attribute that is never
    ''' assigned means FirstName.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ContactSortOrderAttributeEnum
        FirstName
        LastName
        AdditionalFirstName
        AdditionalLastName
        ''' <summary>
        ''' Name = 4 in this type but 0 in ContactGroupSortOrderAttributeEnum, so casting between
        ''' the two types by integer changes the meaning.
        ''' </summary>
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
        ''' ExternalContactId = 13, the last member; a member appended after it would take 14.
        ''' </summary>
        ExternalContactId
    End Enum
    
    ''' <summary>
    ''' 241 members, AD = 0 through ZW = 240. There is no member for an unknown or missing country,
    ''' so an unassigned field reads as AD, and text outside the list cannot be read into this type.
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
        ''' [AS] = 11; it is written as AS.
        ''' </summary>
        [AS]
        ''' <summary>
        ''' [AT] = 12. Brackets may wrap any identifier, and the name stays AT both in code and on
        ''' the wire.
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
        ''' <summary>
        ''' DE = 54.
        ''' </summary>
        DE
        DJ
        DK
        DM
        ''' <summary>
        ''' [DO] = 58, bracketed because Do is a keyword.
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
        ''' <summary>
        ''' GB = 74.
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
        ''' [IN] = 100.
        ''' </summary>
        [IN]
        IO
        IQ
        IR
        ''' <summary>
        ''' [IS] = 104.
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
        ''' [ME] = 134, bracketed because Me is a keyword.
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
        ''' [NO] = 160.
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
        ''' <summary>
        ''' [ST] = 201; the brackets do not change the name.
        ''' </summary>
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
        ''' <summary>
        ''' [TO] = 215, bracketed because To is a keyword.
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
        ''' <summary>
        ''' US = 224.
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
        ''' ZW = 240, the last member. A country added after it would take 241 and leave every
        ''' earlier number unchanged.
        ''' </summary>
        ZW
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreateIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As CreateIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreateIdentificationRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreateIdentificationResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreatePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As CreatePermissionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreatePermissionForPendingTicketCompletedEventHandler(ByVal sender As Object, ByVal e As CreatePermissionForPendingTicketCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub CreatePermissionForReservedTicketCompletedEventHandler(ByVal sender As Object, ByVal e As CreatePermissionForReservedTicketCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreatePermissionForReservedTicketRequest
        ''' <summary>
        ''' Public fields are written in declaration order, so TicketItemId comes first. Nothing
        ''' leaves this element out of the request.
        ''' </summary>
        Public TicketItemId As String
        ''' <summary>
        ''' An Integer with no Specified flag, so it is always sent; a request built without setting
        ''' it sends 0.
        ''' </summary>
        Public Version As Integer
        ''' <summary>
        ''' Nothing leaves the DataCarrier element out. Otherwise the whole object graph below it,
        ''' layers included, is serialized into the request.
        ''' </summary>
        Public DataCarrier As DataCarrier
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreatePermissionForReservedTicketResponse
        ''' <summary>
        ''' Filled from the reply, and stays Nothing when the reply has no Permission element, so
        ''' callers should test it before reading Id or ValidTo.
        ''' </summary>
        Public Permission As Permission
        ''' <summary>
        ''' A new object built from the reply, not the DataCarrier instance that was passed in the
        ''' request.
        ''' </summary>
        Public DataCarrier As DataCarrier
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreatePermissionRequest
        ''' <summary>
        ''' Public fields serialize in declaration order, so ContractorId is the first element of
        ''' the request; reordering these fields changes the order the service receives.
        ''' </summary>
        Public ContractorId As String
        Public ProductId As String
        Public ConsumerCategoryId As String
        Public PriceCategoryId As String
        Public DataCarrier As DataCarrier
        ''' <summary>
        ''' A Boolean with no Specified flag, so False is sent explicitly and never omitted.
        ''' </summary>
        Public DepotFlag As Boolean
        ''' <summary>
        ''' Written as a full dateTime because no DataType narrows it, so the time of day is kept.
        ''' If left unset, it still goes out, as 0001-01-01T00:00:00.
        ''' </summary>
        Public PermissionStartDate As Date
        ''' <summary>
        ''' Written inside an Attributes wrapper, with one item per entry. Nothing leaves the
        ''' wrapper out, and a zero-length array writes it empty.
        ''' </summary>
        Public Attributes() As Attribute
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class CreatePermissionResponse
        ''' <summary>
        ''' Nothing when the reply carries no Permission element.
        ''' </summary>
        Public Permission As Permission
        ''' <summary>
        ''' Read after Permission; Nothing when the reply has no DataCarrier element.
        ''' </summary>
        Public DataCarrier As DataCarrier
    End Class
    
    ''' <summary>
    ''' Holds the same 213 names in the same order as the PaymentConfigurationService
    ''' CurrencyCodeEnum, so EUR is 59 and USD is 194 in both. They are still distinct types in
    ''' different XML namespaces and need an explicit conversion between them.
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
        ''' AED = 1, one past ADP.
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
        CHF
        CLP
        ''' <summary>
        ''' CNY = 39, separate from RMB = 152.
        ''' </summary>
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
        ''' EUR = 59, the same number it has in the payment configuration enum.
        ''' </summary>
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
        ''' <summary>
        ''' RMB = 152; it does not compare equal to CNY.
        ''' </summary>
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
        ''' TRL = 186, directly before [TRY] = 187.
        ''' </summary>
        TRL
        ''' <summary>
        ''' The brackets escape the Try keyword; the wire value is "TRY".
        ''' </summary>
        [TRY]
        ''' <summary>
        ''' TTD = 188, one past TRY.
        ''' </summary>
        TTD
        TWD
        TZS
        UAH
        UGS
        UGX
        ''' <summary>
        ''' USD = 194.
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
        ''' The last member. An integer past it converts to this type without error but makes
        ''' serialization throw, since no name matches it.
        ''' </summary>
        ZWL
    End Enum
    
    ''' <summary>
    ''' Elements go out in declaration order: Identification, Layers, ReadPosition,
    ''' TransactionCount, CardFlags, Structure, ThermalType, Manufacturer. ReadPosition is always
    ''' present. TransactionCount, Structure and ThermalType appear only when their Specified flags
    ''' are True, and reference members appear only when they are not Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class DataCarrier
        
        ''' <summary>
        ''' Nothing until assigned; while it is Nothing, the Identification element is left out.
        ''' </summary>
        Private identificationField As Identification
        
        ''' <summary>
        ''' Holds layer objects of mixed classes; the runtime class of each entry decides the
        ''' xsi:type written for it.
        ''' </summary>
        Private layersField() As Layer
        
        ''' <summary>
        ''' ReadPositionEnum has a single member, so this always serializes as Default.
        ''' </summary>
        Private readPositionField As ReadPositionEnum
        
        ''' <summary>
        ''' Unsigned, so a transaction count can never go below zero on either side of the wire.
        ''' </summary>
        Private transactionCountField As ULong
        
        ''' <summary>
        ''' Set True by the serializer when a TransactionCount element is read.
        ''' </summary>
        Private transactionCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Several flags are sent as several array entries, each written as its own CardFlags
        ''' element.
        ''' </summary>
        Private cardFlagsField() As FlexSpaceCardFlagsEnum
        
        Private structureField As FlexSpaceStructureEnum
        
        ''' <summary>
        ''' False until set, which keeps Structure off the wire even though structureField holds
        ''' IsoId1Laminated, the zero value.
        ''' </summary>
        Private structureFieldSpecified As Boolean
        
        Private thermalTypeField As FlexSpaceThermalTypeEnum
        
        ''' <summary>
        ''' False until set, which keeps ThermalType off the wire even though thermalTypeField holds
        ''' NotPrintable, the zero value.
        ''' </summary>
        Private thermalTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' A plain string; Nothing leaves the Manufacturer element out.
        ''' </summary>
        Private manufacturerField As String
        
        ''' <summary>
        ''' Stores the reference as given; Nothing omits the element.
        ''' </summary>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each item is written under the Layers wrapper with the element name of its declared type
        ''' plus an xsi:type for the concrete subclass. A Nothing array omits the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Layers() As Layer()
            Get
                Return Me.layersField
            End Get
            Set
                Me.layersField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written. Since ReadPositionEnum has only Default, every message carries Default
        ''' here.
        ''' </summary>
        Public Property ReadPosition() As ReadPositionEnum
            Get
                Return Me.readPositionField
            End Get
            Set
                Me.readPositionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only while TransactionCountSpecified is True; as a ULong, it cannot be negative.
        ''' </summary>
        Public Property TransactionCount() As ULong
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set it True for TransactionCount to be sent. After a read, it shows whether a
        ''' TransactionCount element arrived.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransactionCountSpecified() As Boolean
            Get
                Return Me.transactionCountFieldSpecified
            End Get
            Set
                Me.transactionCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array writes each entry as its own CardFlags element directly under
        ''' DataCarrier, with no wrapper, unlike Layers. A Nothing or empty array writes no
        ''' CardFlags element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CardFlags")>  _
        Public Property CardFlags() As FlexSpaceCardFlagsEnum()
            Get
                Return Me.cardFlagsField
            End Get
            Set
                Me.cardFlagsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Bracketed because Structure is a VB keyword; the element is still named Structure. It is
        ''' sent only with StructureSpecified set.
        ''' </summary>
        Public Property [Structure]() As FlexSpaceStructureEnum
            Get
                Return Me.structureField
            End Get
            Set
                Me.structureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With Structure = KeyRing but this flag False, no Structure element is written and the
        ''' receiver sees none.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StructureSpecified() As Boolean
            Get
                Return Me.structureFieldSpecified
            End Get
            Set
                Me.structureFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only while ThermalTypeSpecified is True.
        ''' </summary>
        Public Property ThermalType() As FlexSpaceThermalTypeEnum
            Get
                Return Me.thermalTypeField
            End Get
            Set
                Me.thermalTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also set by the serializer on reading when a ThermalType element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ThermalTypeSpecified() As Boolean
            Get
                Return Me.thermalTypeFieldSpecified
            End Get
            Set
                Me.thermalTypeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The last element of DataCarrier on the wire; Nothing omits it.
        ''' </summary>
        Public Property Manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Partial Class DeliveryType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Partial Class ETicketStatus
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GenerateGenericIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateGenericIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GenerateGenericIdentificationRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GenerateGenericIdentificationResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetCancelationDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetCancelationDataCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GetCancelationDataRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GetCancelationDataResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetIdentificationInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GetIdentificationInfoResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPermissionHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionHistoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPermissionInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GetPermissionInfoResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPermissionLifeCycleCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionLifeCycleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class GetPermissionLifeCycleRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' A single member, Default, so Default is the only value that can be sent or read; other text
    ''' in a reply throws during deserialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImageTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Choice identifier pairing SalesChannelId with SalesChannelName. IncludeInSchema:=false keeps
    ''' it out of any exported schema because it only steers the serializer. An unassigned choice
    ''' field of this type holds SalesChannelId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum Item1ChoiceType
        ''' <summary>
        ''' SalesChannelId = 0 and SalesChannelName = 1. These names must equal the element names
        ''' they select.
        ''' </summary>
        SalesChannelId
        SalesChannelName
    End Enum
    
    ''' <summary>
    ''' The same pattern for a point of sale, PointOfSaleId = 0 and PointOfSaleName = 1, also kept
    ''' out of the schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        PointOfSaleId
        PointOfSaleName
    End Enum
    
    ''' <summary>
    ''' Same two members as ItemChoiceType1, PermissionId = 0 and PermissionSerialNumber = 1, but a
    ''' separate type, so its values need a cast before they can be assigned to a field of another
    ''' choice type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType3
        PermissionId
        PermissionSerialNumber
    End Enum
    
    ''' <summary>
    ''' Again PermissionId = 0 and PermissionSerialNumber = 1, as a type of its own; the serializer
    ''' matches choices by member name, not by number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType6
        PermissionId
        PermissionSerialNumber
    End Enum
    
    ''' <summary>
    ''' The same two names once more; PermissionId is the zero value and the default choice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType7
        PermissionId
        PermissionSerialNumber
    End Enum
    
    ''' <summary>
    ''' The same two names, PermissionId = 0 and PermissionSerialNumber = 1, excluded from the
    ''' schema like the other choice enums.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        PermissionId
        PermissionSerialNumber
    End Enum
    
    ''' <summary>
    ''' A separate type from the PaymentConfigurationService LanguageCodeEnum, bound to this XML
    ''' namespace. Members are written exactly as named, underscores included, with brackets removed
    ''' from [as], [in], [is], [or] and [to]. An unassigned field holds aa, the zero value.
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
    ''' One member, Default, so that is the only mode that can be written or read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum OperationModeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Partial Class Permission
        ''' <summary>
        ''' Fields are written as Id, SerialNumber, ValidTo; Id and SerialNumber are omitted when
        ''' Nothing.
        ''' </summary>
        Public Id As String
        Public SerialNumber As String
        ''' <summary>
        ''' A full dateTime with no Specified flag. An unset ValidTo is 0001-01-01 00:00:00, which a
        ''' caller cannot tell apart from a missing value.
        ''' </summary>
        Public ValidTo As Date
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Partial Class PermissionLifeCycleCreatorCall
    End Class
    
    ''' <summary>
    ''' One member, Default; any other state text in a reply makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PermissionLifeCycleStateEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' One member, Default, so only that transfer state can be exchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum PermissionTransferStateEnum
        [Default]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RecycleIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As RecycleIdentificationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RemovePermissionOfPendingTicketCompletedEventHandler(ByVal sender As Object, ByVal e As RemovePermissionOfPendingTicketCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub ReplacePermissionIdentificationsCompletedEventHandler(ByVal sender As Object, ByVal e As ReplacePermissionIdentificationsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RevokePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As RevokePermissionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class RevokePermissionRequest
        ''' <summary>
        ''' The same choice pattern as CommitTicketProductionRequest, but driven by ItemChoiceType5;
        ''' the chosen element is written before Reason.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)), System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)), System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> Public Item As String
        ''' <summary>
        ''' Defaults to PermissionId; set it to PermissionSerialNumber when Item holds a serial
        ''' number.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> Public ItemElementName As ItemChoiceType5
        ''' <summary>
        ''' Written after the permission element; Nothing omits it.
        ''' </summary>
        Public Reason As String
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub SaveAndCommitPermissionForReservedTicketCompletedEventHandler(ByVal sender As Object, ByVal e As SaveAndCommitPermissionForReservedTicketCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class SaveAndCommitPermissionForReservedTicketResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub SaveGenericIdentificationCompletedEventHandler(ByVal sender As Object, ByVal e As SaveGenericIdentificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class SaveGenericIdentificationRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class SaveGenericIdentificationResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UnblockPermissionCompletedEventHandler(ByVal sender As Object, ByVal e As UnblockPermissionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Partial Class UnblockPermissionRequest
        ''' <summary>
        ''' Comes before the permission choice in the message because fields are written in
        ''' declaration order; Nothing omits it.
        ''' </summary>
        Public ContractorId As String
        ''' <summary>
        ''' Only the chosen element is written. With ItemElementName = PermissionId and Item = "P7",
        ''' the request carries a PermissionId element holding P7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)), System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)), System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> Public Item As String
        ''' <summary>
        ''' ItemChoiceType4 starts at PermissionId, its zero value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> Public ItemElementName As ItemChoiceType4
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdatePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePermissionCompletedEventArgs)
    
    ''' <summary>
    ''' One member, Default, which is the only value the type can carry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum UsageEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Day = 0 through Year = 9, in alphabetical order. The member Usage = 6 is an enum value here
    ''' and is unrelated to the UsageEnum type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ValueUnitEnum
        Day
        Hour
        Minute
        Month
        Point
        Season
        Usage
        ValuePoint
        Week
        Year
    End Enum
    
    ''' <summary>
    ''' Not marked with the Flags attribute, so values are never combined. A card that is both
    ''' HybridCard and NotPrintable needs two entries in DataCarrier.CardFlags; HybridCard Or
    ''' NotPrintable gives 3, which is WebShopUsageOnly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FlexSpaceCardFlagsEnum
        ''' <summary>
        ''' DtaNumberPrintedOn = 0, the value of any array entry left at its default.
        ''' </summary>
        DtaNumberPrintedOn
        HybridCard
        ''' <summary>
        ''' NotPrintable = 2 here, while FlexSpaceThermalTypeEnum.NotPrintable is 0; the shared name
        ''' does not make the two values comparable.
        ''' </summary>
        NotPrintable
        WebShopUsageOnly
    End Enum
    
    ''' <summary>
    ''' IsoId1Laminated = 0 through KeyWrist = 4. DataCarrier.Structure is sent only with
    ''' StructureSpecified True, so the zero value never goes out unintentionally.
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
    ''' NotPrintable = 0 up to ThermoReWriteStripe = 5, in declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum FlexSpaceThermalTypeEnum
        NotPrintable
        OneTimePrintableFullSize
        OneTimePrintablePartialSize
        ThermoReWriteFullSize
        ThermoReWritePartialSize
        ThermoReWriteStripe
    End Enum
    
    ''' <summary>
    ''' MustInherit, so the serializer cannot create a plain Layer: each item read needs an xsi:type
    ''' naming MagnetLayer, RFCardLayer or BarcodeLayer, the three listed by XmlInclude. Writing an
    ''' instance of any other subclass throws, because the serializer knows only the included types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MagnetLayer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RFCardLayer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeLayer))>  _
    Public MustInherit Class Layer
        
        ''' <summary>
        ''' Has no Specified flag, so it is written for every layer, even at the enum's zero value.
        ''' </summary>
        Private layerActionField As LayerActionEnum
        
        ''' <summary>
        ''' A new layer whose action is never set sends ConditionalCreate, the zero value of
        ''' LayerActionEnum, not Read.
        ''' </summary>
        Public Property LayerAction() As LayerActionEnum
            Get
                Return Me.layerActionField
            End Get
            Set
                Me.layerActionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds only the Tracks array to the inherited LayerAction, which is written first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class MagnetLayer
        Inherits Layer
        
        ''' <summary>
        ''' Nothing until set, and the Tracks wrapper is left out while it is Nothing.
        ''' </summary>
        Private tracksField() As MagnetTrack
        
        ''' <summary>
        ''' Each track becomes an item element inside a Tracks wrapper; an empty array writes the
        ''' wrapper with no tracks.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Tracks() As MagnetTrack()
            Get
                Return Me.tracksField
            End Get
            Set
                Me.tracksField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Every value-type member without a Specified flag is always written: LayerNumber,
    ''' ApplicationNumber, CompanyNumber, ExpiryDate, Invalidated, DataBitCount and
    ''' DataContainsDateInfo. The three byte arrays are left out only when Nothing, and the two
    ''' Specified flags govern only the VarData and ShadowData bit counts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class RFCardLayer
        Inherits Layer
        
        ''' <summary>
        ''' Backing for LayerNumber, an unsigned value written every time.
        ''' </summary>
        Private layerNumberField As ULong
        
        Private applicationNumberField As ULong
        
        Private companyNumberField As ULong
        
        ''' <summary>
        ''' Backing for ExpiryDate; it starts at 0001-01-01, which is sent if never set.
        ''' </summary>
        Private expiryDateField As Date
        
        Private invalidatedField As Boolean
        
        ''' <summary>
        ''' One of three independent byte buffers, alongside varDataField and shadowDataField; each
        ''' is written as its own base64 element.
        ''' </summary>
        Private dataField() As Byte
        
        Private dataBitCountField As Short
        
        Private varDataField() As Byte
        
        Private varDataBitCountField As Short
        
        ''' <summary>
        ''' True only when the VarDataBitCount value should travel.
        ''' </summary>
        Private varDataBitCountFieldSpecified As Boolean
        
        Private shadowDataField() As Byte
        
        Private shadowDataBitCountField As Short
        
        ''' <summary>
        ''' True only when the ShadowDataBitCount value should travel.
        ''' </summary>
        Private shadowDataBitCountFieldSpecified As Boolean
        
        Private dataContainsDateInfoField As Boolean
        
        ''' <summary>
        ''' Always written, so a layer built without setting it sends 0.
        ''' </summary>
        Public Property LayerNumber() As ULong
            Get
                Return Me.layerNumberField
            End Get
            Set
                Me.layerNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so an unset application number goes out as 0.
        ''' </summary>
        Public Property ApplicationNumber() As ULong
            Get
                Return Me.applicationNumberField
            End Get
            Set
                Me.applicationNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so an unset company number goes out as 0.
        ''' </summary>
        Public Property CompanyNumber() As ULong
            Get
                Return Me.companyNumberField
            End Get
            Set
                Me.companyNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date serializes only the calendar day. Any time of day set here is lost on the
        ''' wire, and a value read back is at midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ExpiryDate() As Date
            Get
                Return Me.expiryDateField
            End Get
            Set
                Me.expiryDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so a valid layer explicitly carries False.
        ''' </summary>
        Public Property Invalidated() As Boolean
            Get
                Return Me.invalidatedField
            End Get
            Set
                Me.invalidatedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as base64 text; for example, 3 bytes become 4 characters and 5 bytes become 8 with
        ''' padding. A Nothing array omits the element.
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
        
        ''' <summary>
        ''' Always written, even as 0, because it has no Specified flag. Short limits it to 32767.
        ''' </summary>
        Public Property DataBitCount() As Short
            Get
                Return Me.dataBitCountField
            End Get
            Set
                Me.dataBitCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Encoded as base64 text, like Data: 2 bytes become 4 characters ending in one padding
        ''' sign, and 6 bytes become exactly 8. A zero-length array is still written, as an empty
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property VarData() As Byte()
            Get
                Return Me.varDataField
            End Get
            Set
                Me.varDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike DataBitCount, this is sent only while VarDataBitCountSpecified is True. VarData
        ''' itself is omitted whenever it is Nothing, independent of this flag.
        ''' </summary>
        Public Property VarDataBitCount() As Short
            Get
                Return Me.varDataBitCountField
            End Get
            Set
                Me.varDataBitCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set it True together with VarDataBitCount, or the count is dropped even when VarData is
        ''' present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VarDataBitCountSpecified() As Boolean
            Get
                Return Me.varDataBitCountFieldSpecified
            End Get
            Set
                Me.varDataBitCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized the same way as VarData. A Nothing ShadowData with
        ''' ShadowDataBitCountSpecified True sends a count without any bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property ShadowData() As Byte()
            Get
                Return Me.shadowDataField
            End Get
            Set
                Me.shadowDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only while ShadowDataBitCountSpecified is True. ShadowData is omitted on its own
        ''' when Nothing, so the bytes and the count can be present or absent independently.
        ''' </summary>
        Public Property ShadowDataBitCount() As Short
            Get
                Return Me.shadowDataBitCountField
            End Get
            Set
                Me.shadowDataBitCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' After a read, reports whether ShadowDataBitCount arrived.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShadowDataBitCountSpecified() As Boolean
            Get
                Return Me.shadowDataBitCountFieldSpecified
            End Get
            Set
                Me.shadowDataBitCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so False is sent explicitly, never left out.
        ''' </summary>
        Public Property DataContainsDateInfo() As Boolean
            Get
                Return Me.dataContainsDateInfoField
            End Get
            Set
                Me.dataContainsDateInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds the Blocks array after the inherited LayerAction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class BarcodeLayer
        Inherits Layer
        
        Private blocksField() As BarcodeBlock
        
        ''' <summary>
        ''' Blocks wrapper: Nothing omits it, and an empty array writes it empty.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Blocks() As BarcodeBlock()
            Get
                Return Me.blocksField
            End Get
            Set
                Me.blocksField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One member, Default, so DataCarrier.ReadPosition can only ever send Default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ReadPositionEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Written order: BarcodeSymbology, XPosition, YPosition, Height, Direction, Side, Data. The
    ''' first three are always present; Height, Direction and Side appear only when their flags are
    ''' set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class BarcodeBlock
        
        ''' <summary>
        ''' Backing for BarcodeSymbology; it starts at Standard_2Of5.
        ''' </summary>
        Private barcodeSymbologyField As BarcodeSymbologyEnum
        
        Private xPositionField As ULong
        
        Private yPositionField As ULong
        
        Private heightField As ULong
        
        Private heightFieldSpecified As Boolean
        
        Private directionField As BarcodeDirectionEnum
        
        Private directionFieldSpecified As Boolean
        
        Private sideField As TicketSideEnum
        
        Private sideFieldSpecified As Boolean
        
        Private dataField() As Byte
        
        Public Property BarcodeSymbology() As BarcodeSymbologyEnum
            Get
                Return Me.barcodeSymbologyField
            End Get
            Set
                Me.barcodeSymbologyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so an unset position is sent as 0.
        ''' </summary>
        Public Property XPosition() As ULong
            Get
                Return Me.xPositionField
            End Get
            Set
                Me.xPositionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, like XPosition, so an unset value is sent as 0.
        ''' </summary>
        Public Property YPosition() As ULong
            Get
                Return Me.yPositionField
            End Get
            Set
                Me.yPositionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ULong, so it cannot be negative on the wire. It is sent only with HeightSpecified set.
        ''' </summary>
        Public Property Height() As ULong
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' True makes Height go out; False drops it even when Height holds a value such as 40.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HeightSpecified() As Boolean
            Get
                Return Me.heightFieldSpecified
            End Get
            Set
                Me.heightFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only while DirectionSpecified is True.
        ''' </summary>
        Public Property Direction() As BarcodeDirectionEnum
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flag for Direction: True sends it, and the serializer sets it on reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DirectionSpecified() As Boolean
            Get
                Return Me.directionFieldSpecified
            End Get
            Set
                Me.directionFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent only while SideSpecified is True.
        ''' </summary>
        Public Property Side() As TicketSideEnum
            Get
                Return Me.sideField
            End Get
            Set
                Me.sideField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flag for Side: True sends it, and the serializer sets it on reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SideSpecified() As Boolean
            Get
                Return Me.sideFieldSpecified
            End Get
            Set
                Me.sideFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Barcode bytes as base64 text; Nothing omits the element.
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
    ''' Written as CodingType, TrackNumber, TrackDensity and Data in that order; only TrackDensity
    ''' depends on a flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
    Public Class MagnetTrack
        
        Private codingTypeField As ULong
        
        Private trackNumberField As ULong
        
        Private trackDensityField As ULong
        
        Private trackDensityFieldSpecified As Boolean
        
        Private dataField() As Byte
        
        ''' <summary>
        ''' Always written, so an unset coding type goes out as 0.
        ''' </summary>
        Public Property CodingType() As ULong
            Get
                Return Me.codingTypeField
            End Get
            Set
                Me.codingTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, with 0 when unset.
        ''' </summary>
        Public Property TrackNumber() As ULong
            Get
                Return Me.trackNumberField
            End Get
            Set
                Me.trackNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only while TrackDensitySpecified is True.
        ''' </summary>
        Public Property TrackDensity() As ULong
            Get
                Return Me.trackDensityField
            End Get
            Set
                Me.trackDensityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set True by the serializer when a TrackDensity element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TrackDensitySpecified() As Boolean
            Get
                Return Me.trackDensityFieldSpecified
            End Get
            Set
                Me.trackDensityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Track bytes sent as base64 text. Nothing omits the element.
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
    ''' ConditionalCreate = 0, Create = 1, Delete = 2, Read = 3, Update = 4, in alphabetical order.
    ''' Adding a member such as Insert in its alphabetical place would shift Read and Update by one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LayerActionEnum
        ConditionalCreate
        Create
        Delete
        Read
        Update
    End Enum
    
    ''' <summary>
    ''' One member, Default. Because Side is sent only with SideSpecified, a block can also leave it
    ''' out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum TicketSideEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' One member, Default, sent only while DirectionSpecified is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum BarcodeDirectionEnum
        [Default]
    End Enum
    ''' <summary>
    ''' Choice enum for CommitTicketProductionRequest.ItemElementName, kept out of the schema. The
    ''' member names must equal the XmlElement names on Item, PermissionId and
    ''' PermissionSerialNumber, or creating the serializer for that request fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType1
        ''' <summary>
        ''' The zero value, so a request that never sets ItemElementName sends Item as a
        ''' PermissionId element.
        ''' </summary>
        PermissionId
        PermissionSerialNumber
    End Enum

    ''' <summary>
    ''' Drives UnblockPermissionRequest.ItemElementName with the same two names; renaming a member
    ''' without renaming the matching element breaks serializer creation for that request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType4
        PermissionId
        PermissionSerialNumber
    End Enum

    ''' <summary>
    ''' Drives RevokePermissionRequest.ItemElementName: PermissionId = 0 is the default choice, and
    ''' PermissionSerialNumber = 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType5
        PermissionId
        PermissionSerialNumber
    End Enum
End Namespace
