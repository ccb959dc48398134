''' <summary>
''' Codes with their company, in the order they were added.
''' </summary>
Public Class GCollectionGCodeAndCompany
    Inherits GGenericCollection(Of GCodeAndCompany)
End Class
