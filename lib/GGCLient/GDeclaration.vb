Partial Public Module GDeclaration
    ''' <summary>Orders still open, or done and kept in history.</summary>
    Public Enum EOrderWorkTable
        EOWTCurrent = 0
        EOWTHistorical = 2
    End Enum

    ''' <summary>Payment orders still open, or encashed and kept in history.</summary>
    Public Enum EPaymentOrderWorkTable
        EPOWTCurrent = 0
        EPOWTHistorical = 2
    End Enum
End Module
