' Stand-in for the ticket/card printer: each request's fields go to Devices/Printer.log; the
' parameter "PAPER=n" is the number of blank tickets in its stack (none given: never runs out).
' A print is reported busy once, then finished, or in error when the stack is empty.
Public Class TicketPrinter
    Inherits GDevice.GPrinterDriver
    Private Paper As Integer = -1
    Private Status As GDevice.GDeclaration.ERequestStatus = GDevice.GDeclaration.ERequestStatus.EPrintFinished
    Private Polls As Integer

    Public Sub New(ByVal Printer As GDevice.GPrinter)
        MyBase.New(Printer)
    End Sub

    Public Overrides Function Init(ByVal bBatchMode As Boolean, ByRef errorMsg As String) As Boolean
        If Printer.Param.StartsWith("PAPER=") Then Paper = CInt(Printer.Param.Substring(6))
        Return True
    End Function

    Public Overrides Function Edit(ByVal Request As GDevice.GRequest, ByRef StringToPrint As String) As GDevice.GDeclaration.ERequestStatus
        Dim t As String = "ticket " & Request.SerialNumber.Value & " " & Request.Code
        For Each f As GDevice.GRField In Request.RFields
            t &= " | " & f.FieldType.ToString & ":" & f.Info
        Next
        Devices.Log("Printer.log", t)
        Polls = 0
        If Paper = 0 Then
            Status = GDevice.GDeclaration.ERequestStatus.EPrintError
            Request.StatusText = "out of paper"
        Else
            If Paper > 0 Then Paper -= 1
            Status = GDevice.GDeclaration.ERequestStatus.EPrinting
        End If
        Return Status
    End Function

    Public Overrides Function GetStatus() As GDevice.GDeclaration.ERequestStatus
        Polls += 1
        If Status = GDevice.GDeclaration.ERequestStatus.EPrinting AndAlso Polls > 1 Then Status = GDevice.GDeclaration.ERequestStatus.EPrintFinished
        Return Status
    End Function

    Public Overrides Function Cancel(ByVal Request As GDevice.GRequest) As GDevice.GDeclaration.ERequestStatus
        Return GDevice.GDeclaration.ERequestStatus.EPrintFinished
    End Function

    Public Overrides Function ConfigureAndTest(ByVal allowConfig As Boolean) As Boolean
        Return True
    End Function

    Public Overrides Sub Dispose()
    End Sub
End Class
