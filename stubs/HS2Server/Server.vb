' Serve runs on a background thread once Start is called. It answers GET /alive and passes every
' other request's body to Handle, which does the whole request under a lock on Tickets; Ride takes
' the same lock when it is called in-process. Handle applies a request's sections in a fixed order
' (whitelist, blacklist, transactions, then inquiries), so an inquiry sees what the same request
' just changed. A blacklist or transaction entry naming an unknown carrier or permission ends the
' request with a 404 answer, and the sections already applied stay in place. Ride stores every
' passage, accepted or rejected, and totals are never kept: on each inquiry, Permission and
' Counter work out the used flag, the last date and the DAYS, POINTS and TIMETICKETPERIOD counters
' from the stored rides. Every date is read and written as yyyy-MM-ddTHH:mm:ss with the invariant
' culture.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

''' <summary>
''' STAND-IN for the HS2 access-control server (not the real product): an HTTP server on 127.0.0.1
''' speaking the JSON protocol of lib/GHandShake. It keeps the whitelist (carriers and their
''' permissions), the blacklist and the rides (transactions) it is given in memory, and answers the
''' permission, transaction and permission-usage inquiries from them. GET /alive answers OK.
''' Rides come from gates: a request's "transactions" section, or Ride() called in-process.
''' </summary>
Public Class Server
    Private Const DateFormat As String = "yyyy-MM-ddTHH:mm:ss"
    Public ReadOnly Port As Integer
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Json As New JavaScriptSerializer With {.MaxJsonLength = Integer.MaxValue}
    ' UTID -> coding and permissions (UPId -> permission as sent, with its record's expiry)
    Private ReadOnly Tickets As New Dictionary(Of String, Dictionary(Of String, Object))
    Private ReadOnly Blacklist As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Rides As New List(Of Dictionary(Of String, Object))

    Public Sub New(ByVal Port As Integer)
        Me.Port = Port
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
    End Sub

    Public Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Public Sub Start()
        Listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        While Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Listener.GetContext()
            Catch
                Exit While
            End Try
            Dim answer As String
            If ctx.Request.HttpMethod = "GET" Then
                answer = If(ctx.Request.Url.AbsolutePath = "/alive", "{""status"":""OK""}", Fail(404, "Unknown path"))
            Else
                Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    answer = Handle(r.ReadToEnd())
                End Using
            End If
            Dim b As Byte() = Encoding.UTF8.GetBytes(answer)
            ctx.Response.ContentType = "application/json"
            ctx.Response.OutputStream.Write(b, 0, b.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Function Fail(ByVal number As Integer, ByVal message As String) As String
        Return Json.Serialize(New Dictionary(Of String, Object) From {{"status", "ERROR"}, {"error", New Dictionary(Of String, Object) From {{"number", number}, {"message", message}}}})
    End Function

    Public Function Handle(ByVal text As String) As String
        Dim req As Dictionary(Of String, Object)
        Try
            req = Json.Deserialize(Of Dictionary(Of String, Object))(text)
        Catch ex As Exception
            Return Fail(400, "Bad request: " & ex.Message)
        End Try
        SyncLock Tickets
            For Each wl In Items(req, "whitelist")
                Dim utid As String = CStr(wl("utid"))
                If Not Tickets.ContainsKey(utid) Then Tickets(utid) = New Dictionary(Of String, Object) From {{"coding", wl("coding")}, {"perms", New Dictionary(Of String, Object)}}
                Dim perms = CType(Tickets(utid)("perms"), Dictionary(Of String, Object))
                For Each p In Items(wl, "permissions")
                    If CStr(wl("action")) = "remove" Then
                        perms.Remove(CStr(p("upid")))
                    Else
                        p("expire") = wl("expire")
                        perms(CStr(p("upid"))) = p
                    End If
                Next
            Next
            For Each bl In Items(req, "blacklist")
                Dim wl = CType(bl("whitelist"), Dictionary(Of String, Object))
                Dim utid As String = CStr(wl("utid"))
                If Not Tickets.ContainsKey(utid) Then Return Fail(404, "Unknown data carrier " & utid)
                Dim upids As New List(Of String)
                If CStr(bl("type")) = "permission" Then
                    For Each p In Items(wl, "permissions")
                        If Perm(utid, CStr(p("upid"))) Is Nothing Then Return Fail(404, "Unknown permission " & CStr(p("upid")))
                        upids.Add(CStr(p("upid")))
                    Next
                Else
                    upids.Add(Nothing)
                End If
                For Each upid In upids
                    If CStr(bl("action")) = "remove" Then
                        Blacklist.RemoveAll(Function(r) CStr(r("utid")) = utid AndAlso r("type").Equals(bl("type")) AndAlso CStr(r("upid")) = upid)
                    Else
                        Blacklist.Add(New Dictionary(Of String, Object) From {{"utid", utid}, {"upid", upid}, {"type", bl("type")}, {"from", bl("from")},
                                                                            {"to", bl("to")}, {"reason", bl("reason")}, {"message", bl("message")}})
                    End If
                Next
            Next
            For Each t In Items(req, "transactions")
                Dim err As String = Ride(CStr(t("utid")), CStr(t("upid")), CStr(Item(t, "gate")), CStr(Item(t, "area")), CInt(Item(t, "usedValue")))
                If err IsNot Nothing Then Return Fail(404, err)
            Next
            Dim answers As New List(Of Object)
            For Each inq In Items(req, "inquiries")
                answers.Add(Answer(inq))
            Next
            Return Json.Serialize(New Dictionary(Of String, Object) From {{"status", "OK"}, {"inquiries", answers}})
        End SyncLock
    End Function

    ''' <summary>
    ''' A gate's passage: records a ride of the permission, rejected when it is blocked or outside its
    ''' VALIDITY window. Returns an error text for an unknown carrier or permission, else Nothing.
    ''' </summary>
    Public Function Ride(ByVal utid As String, ByVal upid As String, ByVal gate As String, ByVal area As String, ByVal usedValue As Integer) As String
        SyncLock Tickets
            Dim p = Perm(utid, upid)
            If p Is Nothing Then Return "Unknown permission " & upid
            Dim now As Date = Date.Now
            Dim validity = Items(p, "properties").FirstOrDefault(Function(x) CStr(x("type")) = "VALIDITY")
            Dim ok As Boolean = Not IsBlocked(utid, upid, now) AndAlso (validity Is Nothing OrElse InWindow(validity, now))
            Dim mine = Rides.Where(Function(r) CStr(r("utid")) = utid AndAlso CStr(r("upid")) = upid AndAlso CStr(r("status")) = "Accepted").ToList()
            Dim points = Counter(p, "POINTS", mine)
            Rides.Add(New Dictionary(Of String, Object) From {
                {"utid", utid}, {"upid", upid}, {"id", CStr(Rides.Count + 1)}, {"date", now.ToString(DateFormat, CultureInfo.InvariantCulture)},
                {"area", New Dictionary(Of String, Object) From {{"name", area}, {"entry", True}, {"exit", False},
                    {"firstDayEntry", ok AndAlso Not mine.Any(Function(r) ParseDate(r("date")).Date = now.Date)}, {"firstEntry", ok AndAlso mine.Count = 0}}},
                {"gate", gate}, {"checkpoint", gate}, {"usedValue", If(ok, usedValue, 0)},
                {"currentValue", If(points Is Nothing, 0, CInt(points("purchased")) - CInt(points("used")) - If(ok, usedValue, 0))},
                {"releases", 0}, {"status", If(ok, "Accepted", "Rejected")}, {"validated", ok}})
            Return Nothing
        End SyncLock
    End Function

    Private Function Answer(ByVal inq As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        Dim utid As String = CStr(inq("utid"))
        Dim upid As String = CStr(Item(inq, "upid"))
        Dim tickets As New List(Of Object)
        If Me.Tickets.ContainsKey(utid) Then
            Dim perms = CType(Me.Tickets(utid)("perms"), Dictionary(Of String, Object))
            Dim list As New List(Of Object)
            Select Case CStr(inq("type"))
                Case "permission"
                    For Each k In perms.Keys
                        list.Add(Permission(utid, k, Nothing))
                    Next
                Case "permissionusage"
                    If perms.ContainsKey(upid) Then list.Add(Permission(utid, upid, Nothing))
                Case "transaction"
                    Dim fromD As Object = Item(inq, "from"), toD As Object = Item(inq, "to")
                    Dim sel = Rides.Where(Function(r) CStr(r("utid")) = utid AndAlso (upid Is Nothing OrElse CStr(r("upid")) = upid) AndAlso
                                              (fromD Is Nothing OrElse ParseDate(r("date")) >= ParseDate(fromD)) AndAlso
                                              (toD Is Nothing OrElse ParseDate(r("date")) <= ParseDate(toD))).ToList()
                    For Each k In perms.Keys
                        Dim mine = sel.Where(Function(r) CStr(r("upid")) = k).ToList()
                        If mine.Count > 0 Then list.Add(Permission(utid, k, mine))
                    Next
            End Select
            tickets.Add(New Dictionary(Of String, Object) From {{"utid", utid}, {"coding", Me.Tickets(utid)("coding")}, {"permissions", list}})
        End If
        Return New Dictionary(Of String, Object) From {{"type", inq("type")}, {"tickets", tickets}}
    End Function

    ''' <summary>A permission as the inquiries give it: its properties, block state, counters from its rides, and the rides asked for.</summary>
    Private Function Permission(ByVal utid As String, ByVal upid As String, ByVal trans As List(Of Dictionary(Of String, Object))) As Dictionary(Of String, Object)
        Dim p = Perm(utid, upid)
        Dim all = Rides.Where(Function(r) CStr(r("utid")) = utid AndAlso CStr(r("upid")) = upid).ToList()
        Dim accepted = all.Where(Function(r) CStr(r("status")) = "Accepted").ToList()
        Dim d As New Dictionary(Of String, Object) From {{"upid", upid}, {"properties", p("properties")}, {"blocked", IsBlocked(utid, upid, Date.Now)},
                                                         {"used", accepted.Count > 0}, {"days", Counter(p, "DAYS", accepted)},
                                                         {"points", Counter(p, "POINTS", accepted)}, {"time", Counter(p, "TIMETICKETPERIOD", accepted)}}
        If all.Count > 0 Then d("lastDate") = all.Last()("date")
        If trans IsNot Nothing Then d("transactions") = trans
        Return d
    End Function

    ''' <summary>Purchased is the property's id; used counts distinct ride days (DAYS) or sums the rides' used values.</summary>
    Private Function Counter(ByVal p As Dictionary(Of String, Object), ByVal kind As String, ByVal accepted As List(Of Dictionary(Of String, Object))) As Dictionary(Of String, Object)
        Dim prop = Items(p, "properties").FirstOrDefault(Function(x) CStr(x("type")) = kind)
        If prop Is Nothing Then Return Nothing
        Dim used As Integer = If(kind = "DAYS", accepted.Select(Function(r) ParseDate(r("date")).Date).Distinct().Count(), accepted.Sum(Function(r) CInt(r("usedValue"))))
        Return New Dictionary(Of String, Object) From {{"purchased", CInt(Val(prop("id")))}, {"used", used}}
    End Function

    Private Function IsBlocked(ByVal utid As String, ByVal upid As String, ByVal at As Date) As Boolean
        Return Blacklist.Any(Function(r) CStr(r("utid")) = utid AndAlso (CStr(r("type")) = "carrier" OrElse CStr(r("upid")) = upid) AndAlso InWindow(r, at))
    End Function

    Private Function InWindow(ByVal r As Dictionary(Of String, Object), ByVal at As Date) As Boolean
        Return (Item(r, "from") Is Nothing OrElse ParseDate(r("from")) <= at) AndAlso (Item(r, "to") Is Nothing OrElse ParseDate(r("to")) >= at)
    End Function

    Private Function Perm(ByVal utid As String, ByVal upid As String) As Dictionary(Of String, Object)
        If upid Is Nothing OrElse Not Tickets.ContainsKey(utid) Then Return Nothing
        Return CType(Item(CType(Tickets(utid)("perms"), Dictionary(Of String, Object)), upid), Dictionary(Of String, Object))
    End Function

    Private Shared Function ParseDate(ByVal o As Object) As Date
        Return Date.ParseExact(CStr(o), DateFormat, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Item(ByVal d As Dictionary(Of String, Object), ByVal key As String) As Object
        Dim o As Object = Nothing
        d.TryGetValue(key, o)
        Return o
    End Function

    Private Shared Function Items(ByVal d As Dictionary(Of String, Object), ByVal key As String) As IEnumerable(Of Dictionary(Of String, Object))
        Dim o As Object = Item(d, key)
        If o Is Nothing Then Return New List(Of Dictionary(Of String, Object))
        Return CType(o, IEnumerable).Cast(Of Dictionary(Of String, Object))()
    End Function
End Class
