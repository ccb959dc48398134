''' <summary>
''' The global state of the device library: the devices of this computer, as set in the device settings
''' file INI\GDevice.ini of the program's folder (GB.GPath), and the requests in process, kept by their cash desk, code and
''' printers, as their driver last stored them with GRequest.UpdateInProcess.
''' </summary>
Public Class GGDevice
    Private ConfigFN As String
    Private ReadOnly InProcess As New Dictionary(Of String, GRequest)

    ''' <summary>Finds the device settings file. False, with GB's Error telling why, when there is none.</summary>
    Public Function Init() As Boolean
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        If Not GB.Init(True) Then Return False
        ConfigFN = Path.Combine(Path.Combine(GB.GPath, "INI"), "GDevice.ini")
        If File.Exists(ConfigFN) Then Return True
        GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MsgNotFoundIni) & " " & ConfigFN, "GGDevice", "Init")
        Return False
    End Function

    ''' <summary>Reads section [Camera] (DirectShow = 0/1, NumDriver). False when no camera is set.</summary>
    Public Function FindCamera(ByRef Camera As GCamera) As Boolean
        Dim fc As New GBasic.GConfig
        fc.Init(ConfigFN)
        Dim NumDriver As String = "", DirectShow As String = ""
        If Not fc.ReadString("Camera", "NumDriver", "", NumDriver) Then Return False
        fc.ReadString("Camera", "DirectShow", "0", DirectShow)

        Camera = New GCamera
        Camera.DirectShow = (DirectShow = "1")
        Camera.NumDriver = CInt(NumDriver)
        Return True
    End Function

    Private Shared Function Key(ByVal CashDeskCode As String, ByVal Code As String, ByVal LocalPrinterCode As String, ByVal DistantPrinterCode As String) As String
        Return CashDeskCode & "|" & Code & "|" & LocalPrinterCode & "|" & DistantPrinterCode
    End Function

    ''' <summary>Stores a copy of the request's state as the one in process.</summary>
    Friend Sub UpdateRequestInProcess(ByVal Request As GRequest)
        SyncLock InProcess
            InProcess(Key(Request.CashDeskCode, Request.Code, Request.LocalPrinterCode, Request.DistantPrinterCode)) = Request.CopyState(New GRequest)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Fills Request with the state last stored for this request. False when none is in process.
    ''' </summary>
    Public Function FindRequestInProcess(ByVal CashDeskCode As String, ByVal Code As String, ByVal LocalPrinterCode As String, ByVal DistantPrinterCode As String, ByRef Request As GRequest) As Boolean
        SyncLock InProcess
            Dim found As GRequest = Nothing
            If Not InProcess.TryGetValue(Key(CashDeskCode, Code, LocalPrinterCode, DistantPrinterCode), found) Then Return False
            found.CopyState(Request)
            Return True
        End SyncLock
    End Function
End Class
