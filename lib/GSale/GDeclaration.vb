''' <summary>
''' The sale side's enums. One operation type can stand under several names, as the callers spell
''' it: the aliases carry the same value.
''' </summary>
Public Module GDeclaration

    Public Enum EOperation
        [Nothing] = 0
        Transaction = 1
        ReportTicket = 2
        ReportTicketCash = 3
        CancelTicket = 4
        CancelTicketCash = 5
        PayTicket = 6
        PayTicketCash = 7
        ReportOrder = 8
        ReportOrderCash = 9
        CancelGrTk = 10
        CancelGrTkCash = 11
        AccountCreditBoucket = Transaction
        Sale = ReportTicket
        OSale = ReportTicket
        OClientSale = ReportTicket
        CreditProduct = ReportTicket
        BadgeCreation = ReportTicketCash
        OBuyVoucher = ReportTicketCash
        DeletePresaleWithRefill = CancelTicket
        DeletePresaleWithCredit = CancelTicketCash
        Payment = PayTicket
        Refill = PayTicket
        AddCredit = PayTicketCash
        AddPresale = ReportOrder
        ValidateOrderWithCredit = ReportOrderCash
        DeletePresale = CancelGrTk
        ValidateOrderWithRefill = CancelGrTkCash
    End Enum

    ''' <summary>
    ''' Bit flags of a till session's Status.
    ''' </summary>
    <Flags()> Public Enum ECashStateStatus
        Validated = 1
        Reset = 2
        SCS_Traitment_SCRM = 4
    End Enum

End Module
