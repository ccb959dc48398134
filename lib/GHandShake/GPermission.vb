''' <summary>
''' A permission (a sold right) on a carrier, identified by its UPId. Sent with its TS properties
''' and photo; read back with its block state, counters, last use and transactions.
''' </summary>
Public Class GPermission
    Public UPId As String
    Public IsBlocked As Boolean
    Public PermissionUsed As Boolean
    Public LastDate As New GBDate
    Public Days As GCounter
    Public Points As GCounter
    Public Time As GCounter
    Private ReadOnly colTSProperties As New List(Of GTSProperty)
    Private ReadOnly colTransactions As New List(Of GTransaction)
    ''' <summary>
    ''' The cursor shared by GetFirstTransaction and GetNextTransaction. It holds the index of the
    ''' next transaction to return.
    ''' </summary>
    Private iTrans As Integer
    Private PhotoId As String
    ''' <summary>
    ''' Set only by AddTSPropertyPhoto. ToJson sends a photo entry only when this is not Nothing.
    ''' </summary>
    Private Photo As Byte()

    Public Sub AddTSProperty(ByVal TSProp As GTSProperty)
        colTSProperties.Add(TSProp)
    End Sub

    ''' <summary>
    ''' A permission carries one photo, so a second call replaces the first id and bytes.
    ''' </summary>
    Public Sub AddTSPropertyPhoto(ByVal Id As String, ByVal Photo As Byte())
        PhotoId = Id
        Me.Photo = Photo
    End Sub

    Public Function GetNumberOfTSPorperty() As Integer
        Return colTSProperties.Count
    End Function

    Public Function GetNumberOfTransaction() As Integer
        Return colTransactions.Count
    End Function

    Public Function GetFirstTransaction() As GTransaction
        ' Resets the cursor so the walk restarts at index 0. GetNextTransaction alone continues
        ' from wherever the last walk stopped.
        iTrans = 0
        Return GetNextTransaction()
    End Function

    Public Function GetNextTransaction() As GTransaction
        ' With 2 transactions, the first call returns index 0 and sets iTrans to 1. The next call
        ' returns index 1 and sets iTrans to 2. A third call returns Nothing, and later calls keep
        ' returning Nothing until GetFirstTransaction is called.
        If iTrans >= colTransactions.Count Then Return Nothing
        iTrans += 1
        Return colTransactions(iTrans - 1)
    End Function

    ''' <summary>The window of the VALIDITY property; both dates stay as they were when it is missing.</summary>
    Public Sub GetG7Validity(ByRef ValidFrom As Date, ByRef ValidTo As Date)
        ' Takes the first property whose TType is exactly "VALIDITY", and the comparison is
        ' case-sensitive. Any later VALIDITY properties are ignored.
        Dim p As GTSProperty = colTSProperties.FirstOrDefault(Function(x) x.TType = "VALIDITY")
        If p Is Nothing Then Exit Sub
        ValidFrom = p.From.Value
        ValidTo = p.TTo.Value
    End Sub

    Friend Function ToJson() As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object) From {{"upid", UPId}, {"properties", colTSProperties.Select(Function(p) p.ToJson()).ToList()}}
        ' The photo bytes travel as Base64 text under "data", next to their id.
        If Photo IsNot Nothing Then d("photo") = New Dictionary(Of String, Object) From {{"id", PhotoId}, {"data", Convert.ToBase64String(Photo)}}
        Return d
    End Function

    ''' <summary>
    ''' Missing "blocked" or "used" keys give False through CBool of Nothing. A missing counter
    ''' leaves Days, Points or Time as Nothing, and a missing lastDate leaves LastDate as a new
    ''' GBDate. Missing property or transaction lists give empty lists.
    ''' </summary>
    Friend Shared Function FromJson(ByVal d As Dictionary(Of String, Object)) As GPermission
        Dim p As New GPermission
        p.UPId = CStr(GGlobal.Item(d, "upid"))
        p.IsBlocked = CBool(GGlobal.Item(d, "blocked"))
        p.PermissionUsed = CBool(GGlobal.Item(d, "used"))
        GGlobal.DateFromJson(GGlobal.Item(d, "lastDate"), p.LastDate)
        p.Days = GCounter.FromJson(GGlobal.Item(d, "days"))
        p.Points = GCounter.FromJson(GGlobal.Item(d, "points"))
        p.Time = GCounter.FromJson(GGlobal.Item(d, "time"))
        For Each x As Dictionary(Of String, Object) In GGlobal.Items(d, "properties")
            p.colTSProperties.Add(GTSProperty.FromJson(x))
        Next
        For Each x As Dictionary(Of String, Object) In GGlobal.Items(d, "transactions")
            p.colTransactions.Add(GTransaction.FromJson(x))
        Next
        Return p
    End Function
End Class
