' Example host of the HS2 sale API: builds the communication view and a carrier from the command
' line and runs the jobs named there through ACHandShake.SaleManager, printing what comes back.
'   GDTASaleAPI.Example.exe [--server=host:port] <chip>-<serial>-<luhn> job...
' Without --server it starts the HS2 stand-in (stubs/HS2Server) on 127.0.0.1 and a free port.
' Jobs: sell=<serial>[,<days>]  read=<upid>  list  valid  block=<upid>  unblock=<upid>
'       blockcarrier  unblockcarrier  cancelcheck=<serial>  cancel=<serial>  check
Module Program
    ''' <summary>
    ''' Season code written into the HS2-ActiveSeasonCode property of every order this program
    ''' sells.
    ''' </summary>
    Private Const Season As String = "W24"

    ''' <summary>
    ''' Returns 2 on a usage error and 0 otherwise. Jobs run in command-line order, and an unknown
    ''' job is only printed, so it does not change the exit code.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        Dim comm As New AccessControlCommunicationView With {.IssuerID = "G7", .ReceiverID = "HS2", .DayChange = #4:00:00 AM#}
        Dim jobs As New List(Of String)
        Dim carrier As DataCarrierIdView = Nothing
        ' The first argument that is not --server is taken as the carrier, and all later ones are
        ' jobs. --server may stand anywhere, and a later one overrides an earlier one.
        For Each a As String In args
            If a.StartsWith("--server=") Then
                ' Substring(9) drops the nine characters of "--server=". "host:7000" gives name
                ' "host" and port 7000; a value without a colon fails at hp(1) with an exception.
                Dim hp As String() = a.Substring(9).Split(":"c)
                comm.HS2ServerName = hp(0)
                comm.HS2ServerPort = CInt(hp(1))
            ElseIf carrier Is Nothing Then
                ' "1-2345-5" gives ChipID 1, SerialNumber "2345" and LuhnNumber "5". Fewer than
                ' three parts, or a chip that is not a number, throws here.
                Dim c As String() = a.Split("-"c)
                carrier = New DataCarrierIdView With {.ChipID = CInt(c(0)), .SerialNumber = c(1), .LuhnNumber = c(2), .Symbology = SymbologyEnum.Undefined}
            Else
                jobs.Add(a)
            End If
        Next
        If carrier Is Nothing OrElse jobs.Count = 0 Then
            Console.WriteLine("usage: GDTASaleAPI.Example.exe [--server=host:port] <chip>-<serial>-<luhn> job...")
            Return 2
        End If
        If comm.HS2ServerName Is Nothing Then
            Dim srv As New HS2Server.Server(HS2Server.Server.FreePort())
            srv.Start()
            comm.HS2ServerName = "127.0.0.1"
            comm.HS2ServerPort = srv.Port
            Console.WriteLine("HS2 stand-in started on 127.0.0.1:" & srv.Port)
        End If

        ' A single SaleManager serves every job, with the same comm and carrier each time.
        Dim sale As IDTASale = New ACHandShake.SaleManager
        For Each job As String In jobs
            ' Appending "=" makes index 1 always exist. "list" becomes "list=", so arg is {""}.
            ' "sell=57,3" becomes "sell=57,3=", so arg is {"57","3"}.
            Dim arg As String() = (job & "=").Split("="c)(1).Split(","c)
            Select Case job.Split("="c)(0)
                Case "sell" : Show(job, sale.BookOrderItem(comm, Order(carrier, arg)))
                Case "cancelcheck" : Show(job, sale.ValidateCancelOrderItem(comm, Order(carrier, arg)))
                Case "cancel" : Show(job, sale.CancelOrderItem(comm, Order(carrier, arg)))
                ' Blocks from now for one day, with a fixed reason text.
                Case "block" : Show(job, sale.BlockPermission(comm, carrier, arg(0), Now, Now.AddDays(1), "Blocked at the desk"))
                Case "unblock" : Show(job, sale.UnblockPermission(comm, carrier, arg(0)))
                Case "blockcarrier" : Show(job, sale.BlockDataCarrier(comm, carrier, Now, Now.AddDays(1), "Carrier blocked"))
                Case "unblockcarrier" : Show(job, sale.UnblockDataCarrier(comm, carrier))
                Case "check"
                    For Each l As LocationStatusView In sale.CheckOnlineDTALocations(comm)
                        Console.WriteLine("check: " & l.Id & " online=" & l.Status)
                    Next
                Case "read"
                    ' p is printed only when the call has set it.
                    Dim p As PermissionView = Nothing
                    Show(job, sale.GetPermission(comm, carrier, arg(0), p))
                    If p IsNot Nothing Then ShowPermission(p)
                Case "list", "valid"
                    Dim col As List(Of PermissionView) = Nothing
                    ' The two Nothing arguments leave those filters empty. The flag is True only
                    ' for "valid", which the tests show drops ended and blocked permissions.
                    Show(job, sale.GetPermissions(comm, carrier, Nothing, Nothing, job = "valid", col))
                    If col IsNot Nothing Then col.ForEach(AddressOf ShowPermission)
                Case Else
                    Console.WriteLine(job & ": unknown job")
            End Select
        Next
        Return 0
    End Function

    ''' <summary>A day ticket of the season, sold now at company 01, desk 3, valid for the days given (default 1).</summary>
    Private Function Order(ByVal carrier As DataCarrierIdView, ByVal arg As String()) As OrderItemView
        Dim oi As New OrderItemView With {.DatacarrierId = carrier, .ValidityStartDate = Now}
        oi.G7PermissionId.CompanyCode = "01"
        oi.G7PermissionId.CashDeskCode = "3"
        ' "sell" without a serial leaves arg(0) as "", and CLng then throws.
        oi.G7PermissionId.SerialNumber = CLng(arg(0))
        ' The same day count feeds both HS2-EndDate-UnitNumber and HS2-DAYS. For "sell=57,3" both
        ' are "3", and plain "sell=57" gives "1".
        Dim days As String = If(arg.Length > 1, arg(1), "1")
        oi.DTAProperties.Add(New StringPropertyView("HS2-ActiveSeasonCode", Season))
        ' Type Unit with unit "d" asks for a validity measured in whole days from
        ' ValidityStartDate.
        oi.DTAProperties.Add(New StringPropertyView("HS2-EndDate-Type", "HS2-EndDate-Type-Unit"))
        oi.DTAProperties.Add(New StringPropertyView("HS2-EndDate-Unit", "HS2-EndDate-Unit-d"))
        oi.DTAProperties.Add(New StringPropertyView("HS2-EndDate-UnitNumber", days))
        oi.DTAProperties.Add(New StringPropertyView("HS2-Product", "DAYPASS"))
        oi.DTAProperties.Add(New StringPropertyView("HS2-DAYS", days))
        Return oi
    End Function

    Private Sub Show(ByVal job As String, ByVal v As ValidationView)
        Console.WriteLine("{0}: Value={1} ErrorCode={2} ErrorMessage={3} ValidationId={4} PermissionId={5}",
                          job, v.Value, v.ErrorCode, v.ErrorMessage, v.ValidationId, v.PermissionId)
    End Sub

    Private Sub ShowPermission(ByVal p As PermissionView)
        ' rides is the number of transactions read back. colTransactions starts as an empty list,
        ' so Count works even when none came back.
        Console.WriteLine("  permission {0}: valid {1:yyyy-MM-dd HH:mm:ss} to {2:yyyy-MM-dd HH:mm:ss} blocked={3} used={4} days {5}/{6} rides={7}",
                          p.UPId, p.ValidFrom, p.ValidTo, p.IsBlocked, p.PermissionUsed, p.UsedDays, p.PurchasedDays, p.colTransactions.Count)
    End Sub
End Module
