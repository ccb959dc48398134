''' <summary>
''' Enums of the sale automaton.
''' </summary>
Partial Public Module GDeclaration
    ''' <summary>What a sale is for: a plain sale, one paid by a monetic card, a key card's reload,
    ''' extension or pay later, or a reservation picked up.</summary>
    Public Enum EContext
        Sale
        Monetic
        Reload
        Extension
        PayLater
        Reservation
    End Enum

    Public Enum ELanguageAutomat
        French
        English
        German
        Italian
    End Enum

    Public Enum ECheckMagCard
        CMG_OK
        CMG_NO_CARD
        CMG_INVALID
        CMG_EXPIRED
        CMG_NO_CREDIT
    End Enum

    ''' <summary>The product list's steps: validity alone, or unit then usage.</summary>
    Public Enum EAutDisplayMode
        DM_VALIDITY
        DM_UNIT_USAGE_VALIDITY
    End Enum

    Public Enum DTAValidateDataCarrierStatus
        OK = 0
        NoDataCarrier
        DataCarrierBlocked
        TicketNotSellable
        NotValidated
    End Enum

    Public Enum EWriteTransactionMode
        InsertAtBeginning
        InsertAtEnd
    End Enum

    ''' <summary>Issuing of a sale: DONE when everything was issued at once (no printing).</summary>
    Public Enum EStatePrintTicket
        IN_PROGRESS
        DONE
        [ERROR]
        COMPLETED
    End Enum
End Module
