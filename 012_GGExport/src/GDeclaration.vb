''' <summary>
''' The export part's enums. Message texts are found by their values (domain in brackets).
''' </summary>
Friend Module GDeclaration
    ''' <summary>The kind of file that frmFileExp shows; its title is message [27] of this value.</summary>
    Public Enum EFileType
        EFTExport = 1
        EFTTrace
        EFTSummary
    End Enum

    ''' <summary>The kind of export asked of a writer.</summary>
    Public Enum EExportType
        EETFile = 1
        EETSheet
    End Enum

    ''' <summary>Global messages [56].</summary>
    Public Enum EGlobalMessage
        EGMExportDone = 1
    End Enum

    ''' <summary>Global run errors [54].</summary>
    Public Enum ERunGlobalErrMsg
        ERGEMFieldNotValid = 1
    End Enum

    ''' <summary>The codes 0 to 32 of the reference criteria that GMRefCriteria registers.</summary>
    Public Enum ERefCriteria
        ERCFirst = 0
        ERCLast = 32
    End Enum

    ''' <summary>What a column export holds; its name is message [0] of this value.</summary>
    Public Enum ERefInfoCode
        ERIFixedText = 1
        ERIFixedNumber
        ERIFixedDate
        ERISeparator
        ERI_CC_Code = 100
        ERI_CC_Name
        ERI_Calendar_Period_Code
        ERI_Calendar_Period_Start
        ERI_Calendar_Period_End
        ERI_D3V_TotalDiscount
        ERI_D3V_TotalDiscountCompany
        ERI_D3V_TotalDiscount3V
        ERI_D3V_DiscountCompanyIndiv
        ERI_D3V_DiscountCompanyGroup
        ERI_D3V_Discount3VIndiv
        ERI_D3V_Discount3VGroup
    End Enum
End Module
