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

    ''' <summary>
    ''' Order operation types as UnLoadCashStates deletes them; the values are GSale's EOperation ones.
    ''' </summary>
    Public Enum EClientOperationType
        OPEClientOrder8 = GSale.GDeclaration.EOperation.ReportOrder
        OPEClientOrder9 = GSale.GDeclaration.EOperation.ReportOrderCash
        OPEOrderOrderAllocated = GSale.GDeclaration.EOperation.CancelGrTk
        OPEOrderOrderClientCancel = GSale.GDeclaration.EOperation.CancelGrTkCash
    End Enum

    ''' <summary>
    ''' Sale operation types as UnLoadCashStates deletes them; the values are GSale's EOperation ones.
    ''' </summary>
    Public Enum ENTSaleType
        SALSale = GSale.GDeclaration.EOperation.ReportTicket
        SALOrderAllocated = GSale.GDeclaration.EOperation.ReportTicketCash
        SALCancelSale = GSale.GDeclaration.EOperation.CancelTicket
        SALSaleClientOrderCancel = GSale.GDeclaration.EOperation.CancelTicketCash
    End Enum

    Public Enum ECashStateStatus
        Reset = GSale.GDeclaration.ECashStateStatus.Reset
    End Enum

    ''' <summary>
    ''' The spellings of GBasic's error levels that this part's files use, with GBasic's values.
    ''' </summary>
    Public Enum EErrorLevel
        ErrInfo = GBasic.GDeclaration.EErrorLevel.ErrInfo
        elError = GBasic.GDeclaration.EErrorLevel.elError
        ECritical = GBasic.GDeclaration.EErrorLevel.ECritical
        ERROR_CRITICAL = GBasic.GDeclaration.EErrorLevel.ERROR_CRITICAL
    End Enum

#End Region

End Module
