' Gives the driver a shared trace source, ini configuration and message store; both Trace
' overloads write to the same trace source.
Imports GBasicCS

Module GGlobal
    Private _trace As GTrace = New GTrace(TraceSourceEnum.EGMonitor)
    Public Config As New GBasic.GConfig
    Public MMessage As New GBasic.GMMessage

    Public Enum EGDomain
        EConfigTest
    End Enum


    Public Sub Trace(ByVal level As GBasicCS.TraceLevel, ByVal format As String, ByVal ParamArray params() As Object)
        _trace.Print(level, format, params)
    End Sub

    Public Sub Trace(ByVal level As GBasicCS.TraceLevel, ByVal msg As String)
        _trace.Print(level, msg)
    End Sub

End Module
