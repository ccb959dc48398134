''' <summary>
''' The invoicing enums.
''' </summary>
Public Module GDeclaration
    ''' <summary>
    ''' Each enum has one member, valued 0, so an unset invoice field of these types holds it and is
    ''' stored as 0.
    ''' </summary>
    Public Enum EIDetailPresentation
        Undefined = 0
    End Enum

    Public Enum EIDateMode
        YearMonth = 0
    End Enum

    Public Enum EInvoiceType
        ManagementFees = 0
    End Enum

    Public Enum EIRollup
        None = 0
    End Enum

    Public Enum EInvoiceStatus
        Recorded = 0
    End Enum

    Public Enum EITotalsPresentation
        Unknown = 0
    End Enum
End Module
