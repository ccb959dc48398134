Public Module GDeclaration
    ''' <summary>
    ''' Kinds of price group; GroupTicket and ETypeTicket are one kind under two names.
    ''' </summary>
    Public Enum EGroupTypeCode
        GroupTicket = 1
        ETypeTicket = 1
        Commission = 2
        Incomes = 3
    End Enum
End Module
