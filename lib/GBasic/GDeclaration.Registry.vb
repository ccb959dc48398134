Partial Public Module GDeclaration
    ''' <summary>
    ''' The registry root a setting is kept under: the current user's or the machine's.
    ''' </summary>
    Public Enum HKEY_REGISTRY
        HKEY_CURRENT_USER = 1
        HKEY_LOCAL_MACHINE = 2
    End Enum
End Module
