Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Web.Services.Configuration
Imports System.Web.Services.Protocols
Imports System.Configuration
Imports System.Xml

''' <summary>
''' SOAP extension which latches onto SOAP messages sent by .NET and logs them.
''' </summary>
Friend Class WebServiceTraceExtension
    Inherits SoapExtension
    Private _streamBeforeDeserialize As Stream
    Private _streamAfterSerialize As Stream
    Private _request As String
    Private _method As String
    Private _startTime As DateTime

    ''' <summary>
    ''' Registers this extension in the web services configuration at runtime
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub RegisterWebServiceTraceExtension()
        ' The section is shared by the whole process, so registering here affects every SOAP proxy
        ' in it.
        Dim webConfig As WebServicesSection = WebServicesSection.Current

        ' Registering only once keeps the extension from being chained twice, which would log each
        ' exchange twice.
        For Each extensionType As SoapExtensionTypeElement In webConfig.SoapExtensionTypes
            If extensionType.Type Is GetType(WebServiceTraceExtension) Then
                Return
            End If
        Next

        ' The loaded collection is read-only. Clearing the private bReadOnly flag allows Add, and
        ' this depends on that field name inside System.Configuration.
        GetType(System.Configuration.ConfigurationElementCollection).GetField("bReadOnly", BindingFlags.NonPublic Or BindingFlags.Instance)?.SetValue(webConfig.SoapExtensionTypes, False)

        ' Priority 1 in the low priority group.
        webConfig.SoapExtensionTypes.Add(New SoapExtensionTypeElement(GetType(WebServiceTraceExtension), 1, PriorityGroup.Low))

        ' Reset the 'Modified' property to its original state, as we didn't
        ' really modify it.
        Dim mi As MethodInfo, emptyParams() As Object
        mi = GetType(System.Configuration.ConfigurationElement).GetMethod("ResetModified", BindingFlags.NonPublic Or BindingFlags.Instance)
        mi.Invoke(webConfig.SoapExtensionTypes, emptyParams)

        ' Makes the collection read-only again after the addition.
        mi = GetType(System.Configuration.ConfigurationElement).GetMethod("SetReadOnly", BindingFlags.NonPublic Or BindingFlags.Instance)
        mi.Invoke(webConfig.SoapExtensionTypes, emptyParams)
    End Sub
 
    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to receive the SOAP message
    ''' and modify it after it has been serialized and before it has been deserialized.
    ''' </summary>
    ''' <param name="stream">A <see cref="T:System.IO.Stream"></see> a SOAP message.</param>
    ''' <returns>
    ''' A <see cref="T:System.IO.Stream"></see> containing the SOAP message.
    ''' </returns>
    Public Overrides Function ChainStream(ByVal stream As Stream) As Stream
        ' The framework reads or writes the returned stream instead of the one passed in. The
        ' message therefore reaches the wire or the deserializer only through the copies in
        ' WriteRequest and WriteResponse.
        _streamBeforeDeserialize = stream
        Me._streamAfterSerialize = New MemoryStream
        Return Me._streamAfterSerialize
    End Function

    ''' <summary>
    ''' This SOAP extension was reached through an application configuration file.
    ''' </summary>
    ''' <param name="initializer">The information that the GetInitializer method returned.</param>
    Public Overrides Sub Initialize(ByVal initializer As Object)
    End Sub

    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to initialize data specific 
    ''' to a particular Web service method or SOAP message.
    ''' </summary>
    ''' <param name="serviceType">The type of the Web service.</param>
    ''' <returns>
    ''' An <see cref="T:System.Object"></see> that the Initialize(System.Object) method uses to 
    ''' initialize the object's state. This is used only when another overloaded version of the 
    ''' GetInitializer(System.Object) method that takes two parameters has not been overridden in the SOAP extension.
    ''' </returns>
    Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object
        ' The initializers are ignored, since Initialize does nothing.
        Return serviceType.FullName
    End Function

    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to initialize data specific 
    ''' to a particular Web service method or SOAP message.
    ''' </summary>
    ''' <param name="methodInfo">A LogicalMethodInfo that provides access to data for a Web service method.</param>
    ''' <param name="attribute">A SoapExtensionAttribute attribute from the Web service's proxy.</param>
    ''' <returns>
    ''' An <see cref="T:System.Object"></see> that the Initialize(System.Object) method uses to 
    ''' initialize the object's state. This is used only when another overloaded version of the 
    ''' GetInitializer(System.Object) method that takes two parameters has not been overridden in the SOAP extension.
    ''' </returns>
    ''' <remarks>
    ''' This operation is called during the creation of proxy types the first time each XML Web
    ''' service method is used. 
    ''' </remarks>
    Public Overrides Function GetInitializer(ByVal methodInfo As LogicalMethodInfo, _
                                             ByVal attribute As SoapExtensionAttribute) As Object
        Return String.Empty
    End Function

    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to examine or modify the 
    ''' SOAP message.
    ''' </summary>
    ''' <param name="message">The SOAP message trapped before or after serializing.</param>
    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        ' Both streams are Nothing until ChainStream has run, and then nothing is logged.
        If Me._streamBeforeDeserialize IsNot Nothing AndAlso Me._streamAfterSerialize IsNot Nothing Then
            Select Case message.Stage
                Case SoapMessageStage.AfterSerialize
                    Me.WriteRequest(message)

                Case SoapMessageStage.BeforeDeserialize
                    Me.WriteResponse(message)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' in the AfterSerialize stage, write out what we're sending to the web service
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Private Sub WriteRequest(ByVal message As SoapMessage)
        ' Rewinds to read what the serializer wrote.
        Me._streamAfterSerialize.Position = 0
        _method = message.MethodInfo.Name

        Dim reader As TextReader = New StreamReader(Me._streamAfterSerialize)

        ' write xml   
        _request = IndentXmlAndRemovePassword(reader.ReadToEnd())

        ' ReadToEnd left the position at the end, and copying from there would send an empty
        ' request.
        Me._streamAfterSerialize.Position = 0

        Me.CopyStreams(Me._streamAfterSerialize, Me._streamBeforeDeserialize)

        ' The timer starts after the request is passed on, so formatting and masking are not
        ' counted in the duration.
        _startTime = DateTime.Now
    End Sub

    ''' <summary>
    ''' in the BeforeDeserialize stage, write out what came back from the web service
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Private Sub WriteResponse(ByVal message As SoapMessage)
        ' Measured before the response is copied and formatted, so logging time is excluded.
        Dim duration As TimeSpan = DateTime.Now - Me._startTime
        Me.CopyStreams(Me._streamBeforeDeserialize, Me._streamAfterSerialize)

        Me._streamAfterSerialize.Position = 0
        Dim response As String = IndentXmlAndRemovePassword(New StreamReader(Me._streamAfterSerialize).ReadToEnd())
        ' Rewinds so the deserializer reads the response from the start.
        Me._streamAfterSerialize.Position = 0

        Dim level As GBasicCS.TraceLevel = GBasicCS.TraceLevel.Info
        ' A SOAP fault, or a reply without an envelope such as an HTML error page, is logged as
        ' Error.
        If Text.RegularExpressions.Regex.IsMatch(response, "<([\w.-]+:)?Fault(?=[\s/>])") OrElse Not Text.RegularExpressions.Regex.IsMatch(response, "<([\w.-]+:)?Envelope(?=[\s/>])") Then level = GBasicCS.TraceLevel.Error

        ' The first line reads, for example, "GetVersion in 1.2 sec" for 1.234 seconds.
        GGlobal.logFile.Log( _
                    level, _
                    String.Format("{0} in {1:F1} sec", _
                                  _method, _
                                  duration.TotalSeconds) & vbCrLf & _
                    "XML_Send:" & _request & vbCrLf & _
                    "XML_Recv:" & response)
    End Sub

    ''' <summary>
    ''' read from one stream and write it to the other
    ''' </summary>
    ''' <param name="from"></param>
    ''' <param name="to"></param>
    ''' <remarks></remarks>
    Private Sub CopyStreams(ByVal from As Stream, ByVal [to] As Stream)
        ' The reader and writer are not disposed, because that would close streams the framework
        ' still uses. WriteLine adds a line break after the copied message.
        Dim writer As TextWriter = New StreamWriter([to])
        Dim reader As TextReader = New StreamReader(from)

        'write xml   
        writer.WriteLine(reader.ReadToEnd())
        writer.Flush()
    End Sub

    Public Shared Function IndentXmlAndRemovePassword(ByVal inputXml As String) As String
        Dim xdoc As New XmlDocument()
        ' No external DTD or entity is fetched while parsing.
        xdoc.XmlResolver = Nothing

        Try
            xdoc.LoadXml(inputXml)
        Catch
            ' Text that is not XML is returned unchanged and is not masked.
            Return inputXml
        End Try

        ' Matches every element named Password, wherever it appears in the message.
        Dim passwdList = xdoc.GetElementsByTagName("Password")

        If passwdList.Count > 0 Then
            For passwordCount = 0 To (passwdList.Count - 1)
                ' A fixed mask also hides the password's length.
                passwdList(passwordCount).InnerText = "*****"
            Next
        End If

        Dim indentedXml As String = String.Empty

        Using mStream As New MemoryStream()
            Using xmlTextWriter As New XmlTextWriter(mStream, Text.Encoding.UTF8)
                xmlTextWriter.Formatting = System.Xml.Formatting.Indented
                xmlTextWriter.Indentation = 4
                xmlTextWriter.IndentChar = " "c

                xdoc.Save(xmlTextWriter)

                mStream.Position = 0

                Using sr As New StreamReader(mStream)
                    indentedXml = sr.ReadToEnd()
                    sr.Close()
                End Using

                xmlTextWriter.Close()
            End Using

            mStream.Close()
        End Using

        Return indentedXml
    End Function
 
End Class
