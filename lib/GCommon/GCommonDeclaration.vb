Public Module GCommonDeclaration
    ''' <summary>
    ''' The in-memory mark of a missing numeric reference.
    ''' </summary>
    Public Const ZeroDouble As Double = 0
End Module
