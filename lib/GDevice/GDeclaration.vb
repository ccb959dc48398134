''' <summary>
''' Enums of the device library.
''' </summary>
Partial Public Module GDeclaration
End Module
