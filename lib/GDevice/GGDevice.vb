''' <summary>
''' The devices of this computer, as set in the device settings file INI\GDevice.ini of the program's folder
''' (GB.GPath).
''' </summary>
Public Class GGDevice
    Private ConfigFN As String

    ''' <summary>Finds the device settings file. False when there is none.</summary>
    Public Function Init() As Boolean
        Dim GPath As String = New GBasic.GBGlobal().GB.GPath
        If GPath Is Nothing Then Return False
        ConfigFN = Path.Combine(Path.Combine(GPath, "INI"), "GDevice.ini")
        Return File.Exists(ConfigFN)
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
End Class
