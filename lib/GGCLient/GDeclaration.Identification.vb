Partial Public Module GDeclaration
    Public Enum ECardQuantity
        OneCard = 0
        MultiCard = 1
    End Enum

    ''' <summary>
    ''' What identifies a client at the cash desk.
    ''' </summary>
    Public Enum EIDClient
        ICCard = 0
        NumBagde = 1
    End Enum
End Module
