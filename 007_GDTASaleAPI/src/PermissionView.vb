Imports GBasic

''' <summary>A permission read back from the server: block state, validity, counters and rides.</summary>
Public Class PermissionView
    Public Property UPId As String
    Public Property IsBlocked As Boolean
    Public Property PermissionUsed As Boolean
    ''' <summary>
    ''' Created as a new GBDate, so a freshly made view never holds Nothing here.
    ''' </summary>
    Public Property LastDate As New GBDate
    Public Property ValidFrom As Date
    Public Property ValidTo As Date
    ''' <summary>
    ''' IsDays, IsPoints and IsTime each mark which group of purchased, used and remaining counters
    ''' applies. The tests read the day group, where a two-day sale shows RemainingDays 2.
    ''' </summary>
    Public Property IsDays As Boolean
    Public Property PurchasedDays As Integer
    Public Property UsedDays As Integer
    Public Property RemainingDays As Integer
    Public Property IsPoints As Boolean
    Public Property PurchasedPoints As Integer
    Public Property UsedPoints As Integer
    Public Property RemainingPoints As Integer
    Public Property IsTime As Boolean
    Public Property PurchasedTime As Integer
    Public Property UsedTime As Integer
    Public Property RemainingTime As Integer
    ''' <summary>
    ''' Starts empty and is filled with one entry per ride.
    ''' </summary>
    Public Property colTransactions As New List(Of TransactionView)
End Class
