' Start of the SOAP stand-in host (see SoapServer.vb):
'   mono SoapHost.exe PORT ASSEMBLY.dll [ASSEMBLY.dll ...]
' serves the WebService classes of the assemblies on 127.0.0.1:PORT until it is stopped.
Module Program
    Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SoapHost.exe PORT ASSEMBLY.dll [ASSEMBLY.dll ...]")
            Environment.Exit(2)
        End If
        Dim server As SoapServer = SoapServer.Start(Integer.Parse(args(0)), args.Skip(1).ToArray())
        For Each s As String In server.Services
            Console.WriteLine(server.Url(s))
        Next
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
