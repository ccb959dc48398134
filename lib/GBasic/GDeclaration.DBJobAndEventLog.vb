Partial Public Module GDeclaration
    ''' <summary>
    ''' What a data base set-up job does for a library's data base.
    ''' </summary>
    Public Enum EDBJob
        Create = 0
        Update = 1
    End Enum
End Module

Partial Public Module GDeclaration
    ''' <summary>
    ''' Where an error is logged.
    ''' </summary>
    Public Enum ENumOptionEventLog
        STDError = 0
        EventLog = 1
    End Enum
End Module
