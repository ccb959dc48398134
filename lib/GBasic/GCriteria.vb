''' <summary>
''' One filter criterion chosen by the user: a value (a code, a pattern with * and ?, or a comma list),
''' whether it includes (Egality True) or excludes, and the name shown for it.
''' </summary>
Public Class GCriteria
    Public Value As New GBString
    Public Egality As New GBBoolean
    Public Name As New GBString
End Class
