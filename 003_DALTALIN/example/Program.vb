''' <summary>
''' The host's part for the DTA access control: starts the DTA stand-in (stubs/DtaServices behind
''' stubs/SoapHost), points the Config table at it, makes the provider, Init, and runs the jobs
''' named on the command line, printing their results.
''' </summary>
Module Program
    Function Main(ByVal args As String()) As Integer
        Using server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
            Dim dta As New DALTALIN.GAccessControlDTA()
            GSDControl.GAccessControl.CurrentAccessControl = dta
            Console.WriteLine("Init: " & dta.Init())
            Dim config As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
            config.BaseServiceURL = "http://127.0.0.1:" & server.Port
            config.Update()
            For Each job As String In If(args.Length = 0, {"CheckOnlineServer"}, args)
                Select Case job
                    Case "CheckOnlineServer"
                        Dim v As GSDControl.ValidationView = dta.CheckOnlineServer("C1")
                        Console.WriteLine("CheckOnlineServer: " & v.Value & " " & v.Message)
                    Case "Services"
                        Console.WriteLine("GetInventoryService: " & DALTALIN.GAccessControlDTA.GetInventoryService(-1).Url)
                        Console.WriteLine("GetSalesService: " & DALTALIN.GAccessControlDTA.GetSalesService().Url)
                    Case Else
                        Console.WriteLine("unknown job " & job)
                End Select
            Next
            dta.DisconnectDB()
        End Using
        Return 0
    End Function
End Module
