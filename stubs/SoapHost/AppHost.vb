' Part of the SOAP stand-in host (see SoapServer.vb): lives in the web application's AppDomain and hands
' each HttpListener request to ASP.NET.
Imports System.Threading
Imports System.Web

''' <summary>
''' Listens on http://127.0.0.1:port/ and lets HttpRuntime answer every request.
''' </summary>
Public Class AppHost
    Inherits MarshalByRefObject

    Private listener As HttpListener

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Public Sub Listen(ByVal port As Integer, ByVal siteDir As String)
        listener = New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Dim loopThread As New Thread(
            Sub()
                While listener.IsListening
                    Dim ctx As HttpListenerContext
                    Try
                        ctx = listener.GetContext()
                    Catch ex As Exception
                        Exit While
                    End Try
                    ThreadPool.QueueUserWorkItem(Sub(s) HttpRuntime.ProcessRequest(New ListenerWorkerRequest(ctx, siteDir)))
                End While
            End Sub)
        loopThread.IsBackground = True
        loopThread.Start()
    End Sub

    ''' <summary>The web application's domain, for the caller to unload.</summary>
    Public Function Domain() As AppDomain
        Return AppDomain.CurrentDomain
    End Function

    Public Sub [Stop]()
        listener.Close()
    End Sub
End Class
