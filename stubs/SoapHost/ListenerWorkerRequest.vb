' Part of the SOAP stand-in host (see SoapServer.vb): the bridge from an HttpListener request to ASP.NET.
Imports System.Web

''' <summary>
''' One HttpListener request seen as an ASP.NET worker request. The response is buffered and
''' written with its length when the request ends.
''' </summary>
Friend Class ListenerWorkerRequest
    Inherits HttpWorkerRequest

    Private ReadOnly ctx As HttpListenerContext
    Private ReadOnly siteDir As String
    Private ReadOnly body As New MemoryStream()

    Public Sub New(ByVal ctx As HttpListenerContext, ByVal siteDir As String)
        Me.ctx = ctx
        Me.siteDir = siteDir
    End Sub

    ''' <summary>The path; a path whose last segment names a served class (X.asmx) is that class's path.</summary>
    Public Overrides Function GetUriPath() As String
        Dim p As String = ctx.Request.Url.AbsolutePath
        Dim last As String = p.Substring(p.LastIndexOf("/"c) + 1)
        ' Unlike a real host, this maps a path with no extension to a served class:
        ' "/ContractorSystemService" becomes "/ContractorSystemService.asmx" when that file exists
        ' in siteDir, while paths ending in ".asmx" or "/" pass unchanged.
        If Not p.EndsWith(".asmx") AndAlso last <> "" AndAlso File.Exists(Path.Combine(siteDir, last & ".asmx")) Then Return "/" & last & ".asmx"
        Return p
    End Function

    Public Overrides Function GetQueryString() As String
        Return ctx.Request.Url.Query.TrimStart("?"c)
    End Function

    Public Overrides Function GetRawUrl() As String
        Return ctx.Request.RawUrl
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return ctx.Request.HttpMethod
    End Function

    Public Overrides Function GetHttpVersion() As String
        Return "HTTP/" & ctx.Request.ProtocolVersion.ToString()
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return ctx.Request.RemoteEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetRemotePort() As Integer
        Return ctx.Request.RemoteEndPoint.Port
    End Function

    Public Overrides Function GetLocalAddress() As String
        Return ctx.Request.LocalEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return ctx.Request.LocalEndPoint.Port
    End Function

    Public Overrides Function GetAppPath() As String
        Return "/"
    End Function

    Public Overrides Function GetAppPathTranslated() As String
        Return siteDir & Path.DirectorySeparatorChar
    End Function

    Public Overrides Function GetFilePath() As String
        Return GetUriPath()
    End Function

    Public Overrides Function GetFilePathTranslated() As String
        Return MapPath(GetUriPath())
    End Function

    ''' <summary>
    ''' Always empty, so no path info is ever split off the file path.
    ''' </summary>
    Public Overrides Function GetPathInfo() As String
        Return ""
    End Function

    Public Overrides Function MapPath(ByVal virtualPath As String) As String
        Return Path.Combine(siteDir, virtualPath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return ctx.Request.Headers(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return ctx.Request.Headers(name)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Return ctx.Request.Headers.AllKeys.Where(Function(k) GetKnownRequestHeaderIndex(k) < 0).Select(Function(k) New String() {k, ctx.Request.Headers(k)}).ToArray()
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return False
    End Function

    Public Overrides Function ReadEntityBody(ByVal buffer As Byte(), ByVal size As Integer) As Integer
        Return ctx.Request.InputStream.Read(buffer, 0, size)
    End Function

    Public Overrides Function ReadEntityBody(ByVal buffer As Byte(), ByVal offset As Integer, ByVal size As Integer) As Integer
        Return ctx.Request.InputStream.Read(buffer, offset, size)
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        ctx.Response.StatusCode = statusCode
        ctx.Response.StatusDescription = statusDescription
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Select Case name.ToLowerInvariant()
            ' These headers are dropped because HttpListener sets them itself, and EndOfRequest
            ' supplies the length.
            Case "content-length", "transfer-encoding", "keep-alive", "connection", "server", "date"
            Case "content-type"
                ctx.Response.ContentType = value
            Case Else
                ctx.Response.AddHeader(name, value)
        End Select
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        body.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        Dim data As Byte() = File.ReadAllBytes(filename)
        body.Write(data, CInt(offset), CInt(If(length < 0, data.Length - offset, length)))
    End Sub

    Public Overrides Sub SendResponseFromFile(ByVal handle As IntPtr, ByVal offset As Long, ByVal length As Long)
        Throw New NotSupportedException()
    End Sub

    ''' <summary>
    ''' Empty, unlike a real host's flush. Nothing reaches the client before EndOfRequest sends the
    ''' whole buffered body.
    ''' </summary>
    Public Overrides Sub FlushResponse(ByVal finalFlush As Boolean)
    End Sub

    Public Overrides Sub EndOfRequest()
        Try
            ctx.Response.ContentLength64 = body.Length
            body.WriteTo(ctx.Response.OutputStream)
            ctx.Response.Close()
        Catch ex As HttpListenerException
        End Try
    End Sub
End Class
