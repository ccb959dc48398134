''' <summary>
''' The server's answer to one request: its status, the error when it failed, the texts sent and
''' received, and the inquiry answers.
''' </summary>
Public Class GResponseView
    Public Enum StatusEnum
        OK
        [Error]
    End Enum

    Public Status As StatusEnum = StatusEnum.Error
    Public GBError As GError
    Public StrSend As String = ""
    Public StrResponse As String = ""
    Public HSHAnswer As GAnswer

    Friend Sub Read(ByVal json As String)
        Dim d As Dictionary(Of String, Object) = GGlobal.Serializer.Deserialize(Of Dictionary(Of String, Object))(json)
        If CStr(GGlobal.Item(d, "status")) = "OK" Then
            Status = StatusEnum.OK
            HSHAnswer = New GAnswer(GGlobal.Items(d, "inquiries"))
        Else
            Dim e As Dictionary(Of String, Object) = CType(GGlobal.Item(d, "error"), Dictionary(Of String, Object))
            SetError(CInt(GGlobal.Item(e, "number")), New Exception(CStr(GGlobal.Item(e, "message"))))
        End If
    End Sub

    Friend Sub SetError(ByVal number As Integer, ByVal ex As Exception)
        Status = StatusEnum.Error
        GBError = New GError With {.Number = number}
        GBError.message.Message = ex.Message
    End Sub
End Class
