''' <summary>
''' The payment operation types that contract invoicing picks; the values are GSale's EOperation ones.
''' </summary>
Public Enum EPaymentOperationType
    EPayment = GSale.GDeclaration.EOperation.PayTicket
    ECredit = GSale.GDeclaration.EOperation.PayTicketCash
End Enum
