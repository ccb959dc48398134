' Stand-in for the HS2 access-control server: runs Server on 127.0.0.1 and the port given (or a free one).
Module Program
    Sub Main(ByVal args As String())
        Dim srv As New Server(If(args.Length > 0, CInt(args(0)), Server.FreePort()))
        srv.Start()
        Console.WriteLine("HS2 stand-in listening on 127.0.0.1:" & srv.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
