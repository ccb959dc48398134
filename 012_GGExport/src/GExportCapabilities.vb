''' <summary>What the engine may do around a writer's run.</summary>
Friend Class GExportCapabilities
    Public Operation As Boolean
    Public LateFunction As Boolean
    Public EarlyFunction As Boolean
    Public Balancing As Boolean
    Public Filtering As Boolean
    Public LineHeaderWriting As Boolean
    Public SectionTagWriting As Boolean
    Public Sorting As Boolean
    Public ZeroFiltering As Boolean
    Public EmptyFiltering As Boolean
End Class
