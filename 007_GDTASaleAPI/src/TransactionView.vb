''' <summary>One ride of a permission: where, when, and what it used.</summary>
Public Class TransactionView
    ''' <summary>
    ''' Each field is filled from one ride as the server reports it.
    ''' </summary>
    Public Property TransactionId As String
    Public Property TransactionDate As Date
    Public Property AreaName As String
    Public Property AreaEntry As Boolean
    Public Property AreaExit As Boolean
    Public Property FirstDayEntry As Boolean
    Public Property FirstEntry As Boolean
    Public Property Checkpoint As String
    ''' <summary>
    ''' The tests expect the gate name passed to Srv.Ride, for example "Gate 1", to come back here.
    ''' </summary>
    Public Property Gate As String
    Public Property CurrentValue As Integer
    Public Property UsedValue As Integer
    Public Property Releases As Integer
    Public Property Status As Boolean
    Public Property Validated As Boolean
End Class
