' Stand-in host for the SOAP (ASMX) services of the systems this program calls (contractor system, DTA
' sales/permission/inventory services...). Replaces IIS/xsp (Debian's xsp4 dies on Mono 6.8): the ASMX
' classes of the given assemblies are hosted in-process by System.Web.Hosting behind an HttpListener on
' 127.0.0.1. Each WebService class X is served at http://127.0.0.1:<port>/X.asmx. Each Start makes a new
' web application (its own AppDomain), so the services' Shared in-memory state starts empty.

''' <summary>
''' One running site: a temporary folder with an .asmx file per WebService class and the
''' assemblies (with the files beside them) in its bin folder, served on 127.0.0.1:port.
''' </summary>
Public Class SoapServer
    Implements IDisposable

    Private ReadOnly host As AppHost
    Private ReadOnly siteDir As String

    Public ReadOnly Property Port As Integer
    ''' <summary>Names of the served classes (the .asmx file names without extension).</summary>
    Public ReadOnly Property Services As String()

    Private Sub New(ByVal host As AppHost, ByVal siteDir As String, ByVal port As Integer, ByVal services As String())
        Me.host = host
        Me.siteDir = siteDir
        Me.Port = port
        Me.Services = services
    End Sub

    ''' <summary>Url of a served class, e.g. Url("ContractorSystemService").</summary>
    Public Function Url(ByVal service As String) As String
        Return String.Format("http://127.0.0.1:{0}/{1}.asmx", Port, service)
    End Function

    ''' <summary>A TCP port on 127.0.0.1 that nothing listens on now.</summary>
    Public Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>
    ''' Serves every WebService class of the given assemblies on 127.0.0.1:port (0: a free port).
    ''' </summary>
    Public Shared Function Start(ByVal port As Integer, ByVal ParamArray assemblyPaths As String()) As SoapServer
        If port = 0 Then port = FreePort()
        Dim siteDir As String = Path.Combine(Path.GetTempPath(), "soaphost-" & Guid.NewGuid().ToString("N"))
        Dim bin As String = Path.Combine(siteDir, "bin")
        Directory.CreateDirectory(bin)
        Dim services As New List(Of String)
        Dim dirs As New List(Of String) From {Path.GetDirectoryName(GetType(SoapServer).Assembly.Location)}
        For Each p As String In assemblyPaths
            p = Path.GetFullPath(p)
            If Not dirs.Contains(Path.GetDirectoryName(p)) Then dirs.Add(Path.GetDirectoryName(p))
            For Each t As Type In Reflection.Assembly.LoadFrom(p).GetExportedTypes()
                If t.IsSubclassOf(GetType(Web.Services.WebService)) AndAlso Not t.IsAbstract Then
                    File.WriteAllText(Path.Combine(siteDir, t.Name & ".asmx"), String.Format("<%@ WebService Class=""{0}"" %>", t.FullName))
                    services.Add(t.Name)
                End If
            Next
        Next
        For Each d As String In dirs
            For Each f As String In Directory.GetFiles(d)
                Dim target As String = Path.Combine(bin, Path.GetFileName(f))
                If Not File.Exists(target) Then File.Copy(f, target)
            Next
        Next
        Dim host As AppHost = CType(Web.Hosting.ApplicationHost.CreateApplicationHost(GetType(AppHost), "/", siteDir), AppHost)
        host.Listen(port, siteDir)
        Return New SoapServer(host, siteDir, port, services.ToArray())
    End Function

    Public Sub [Stop]()
        ' The web application's domain is unloaded from a thread of its own, which waits for the unload to end: under
        ' Mono an unload still running when the process ends hangs its exit ("Domain unloader"), and HttpRuntime's own
        ' unload, run later from inside the domain, can abort the thread that last called into it (seen in a File.Copy
        ' of the next Start).
        Dim stopper As New Threading.Thread(
            Sub()
                Try
                    Dim domain As AppDomain = host.Domain()
                    host.Stop()
                    AppDomain.Unload(domain)
                Catch ex As AppDomainUnloadedException
                    ' The web application's domain is gone already (stopped before, or unloaded by the runtime).
                Catch ex As Threading.ThreadAbortException
                    Threading.Thread.ResetAbort()
                End Try
            End Sub)
        stopper.Start()
        stopper.Join()
        Try
            Directory.Delete(siteDir, True)
        Catch ex As IOException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub
End Class
