''' <summary>
''' Enums of the data library.
''' </summary>
Partial Public Module GDeclaration
    Public Enum EFieldDisplayFormat
        NONE
        DAY
        DAY_MONTH
        MONTH
        MONTH_YYYY
        YYYY
        DAY_DD_MONTH_YYYY
        DD_MM_YYYY
        DD_MM_YY
        TIME_HH_MM_SS
        TIME_HH_MM_SS_AMPM
        TIME_HH_MM
        MONTH_YY
        YY
        DAY_DD_MONTH_YYYY_LONG
        DAY_DD
        MONTH_LONG
        DD_MMM_YY
        ISO8601Date
        ISO8601DateTime
    End Enum

    Public Enum EMoreInfoType
        TYPE_STRING
        TYPE_INTEGER
        TYPE_LONG
        TYPE_ULONG
        TYPE_BOOLEAN
        TYPE_DATE
        TYPE_NMDATE
        TYPE_INFOLIST
    End Enum

    Public Enum EPFType
        PF_DETAIL
    End Enum

    Public Enum ETicketPermissionType
        Unknown
    End Enum

    ''' <summary>
    ''' Kinds of price group; GroupTicket and ETypeTicket are one kind under two names.
    ''' </summary>
    Public Enum EGroupTypeCode
        GroupTicket = 1
        ETypeTicket = 1
        Commission = 2
        Incomes = 3
        cPRODUCT = 4
        cOTHER = 5
    End Enum
End Module
