''' <summary>An export writer: it writes a table export into the batch file.</summary>
Friend Interface GWTInterface
    Function Run(ByRef TableExp As GTableExp) As Boolean
    Function GetCapabilities(ByVal TypeExp As GDeclaration.EExportType) As GExportCapabilities
End Interface
