''' <summary>
''' These enum values depend on member order, so reordering them changes their numbers.
''' </summary>
Public Module GDeclaration

#Region "Enum"

    ''' <summary>
    ''' Passed to GAI.Error.Init to name the class that raised an error.
    ''' </summary>
    Public Enum EGDDomain
        EGDDGAccount
        EGDDGMAccount
        EGDDGCashState
        EGDDGStartCash
        EGDDGPaymentOperation
        EGDDGSaleOperation
        EGDDGOrderOperation
        EGDDGCreditTemposki
        EGDDGTransactionOperation
        EGDDGCashStateIncident
    End Enum

    Public Enum EValidationJournalType
        Day
        Month
        Season
    End Enum

    ''' <summary>
    ''' GValidationJournal.Clone always produces GrantTotal rows.
    ''' </summary>
    Public Enum EValidationJournalRowType
        GrantTotal
        CumulatedGrandTotal
        TotalByTax
    End Enum

#End Region

End Module
