''' <summary>
''' Holds process-wide shared state: helper library objects built when the module loads, the message
''' database, the trace log and the database DSN. Init reads an INI file under GB.GPath, opens the
''' message database under GB.G7Path, then reads the DSN. Only a successful Init sets InitOK, so
''' MMessage and MyDSN should be used after Init returns True. GetPermissionMessage looks up texts
''' in MMessage by domain and code.
''' </summary>
Module GGlobal
    Public MyDSN As String

    Private MyGSDGlobal As New GSDControl.GSDGlobal
    Public GGSDC As GSDControl.GGSDControl = MyGSDGlobal.GGSDC

    Private MyGDEVGlobal As New GDevice.GDevGlobal
    Public GDEV As GDevice.GGDevice = MyGDEVGlobal.GDev

    Private MyGBGlobal As New GBasic.GBGlobal
    Friend GB As GBasic.GGBasic = MyGBGlobal.GB

    Dim MyGDGlobal As New GData.GDGlobal
    Friend GD As GData.GGData = MyGDGlobal.GD

    Public MMessage As New GBasic.GMMessage
    Public MDB As GBasic.GMDB = Nothing

    Friend logFile As New ServiceLogFile
    Public InitOK As Boolean

    Public Function Init() As Boolean
        ' After one success, later calls return at once; a failed call leaves InitOK False, so the
        ' next call tries again.
        If InitOK Then Return True

        Dim ConfigFN As String = GB.GPath & "\INI\DALTALIN.ini"

        Dim fc As New GBasic.GConfig
        fc.Init(ConfigFN)

        Dim MMessageMDB As String = Nothing

        ' When the key is absent, "Message\GMGACDTA.mdb" is used, joined to GB.G7Path.
        fc.ReadString("Database", "Message", "Message\GMGACDTA.mdb", MMessageMDB, False)

        If Not MMessage.Init(GB.G7Path & "\" & MMessageMDB) Then
            GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MMessageError) & " DALTALIN", "GGLobal", "Init", "")
            Return False
        End If
        ' MyDSN is read only once the message database has opened, so on failure it keeps its
        ' earlier value.
        fc.ReadString("Database", "DALTALIN", "DALTALIN", MyDSN, False)
        InitOK = True
        Return True
    End Function

    Friend Enum PermissionMessageEnum
        UnknownProduct
        NotImplemented
        GetKCPermError
        RemainingTime
        RemainingTimeMinute
        RemainingPoint
    End Enum

    Friend Function GetPermissionMessage(ByVal code As PermissionMessageEnum) As String
        Return MMessage.FindMessage(MessageDomainEnum.GMPermission, code)
    End Function

    Public Enum MessageDomainEnum
        GMPermission
        GMRide
    End Enum
End Module

Public Class ServiceLogFile
    Public trace As GBasicCS.GTrace = New GBasicCS.GTrace(GBasicCS.TraceSourceEnum.ACDTA)
    Public ReadOnly Property IsWebTraceEnabled() As Boolean
        Get
            Return trace.IsTraceEnabled(GBasicCS.TraceLevel.Verbose)
        End Get
    End Property

    Public Sub Log(ByVal level As GBasicCS.TraceLevel, ByVal msg As String)
        trace.Print(level, msg)
    End Sub

    Public Sub LogSection(ByVal title As String)
        ' For title "Start" the line is 30 '=' characters, a space, Start, a space, then 30 more
        ' '='.
        Dim pad As String = New String("="c, 30)
        Log(GBasicCS.TraceLevel.Critical, pad + " " + title + " " + pad)
    End Sub
End Class

Friend Class GMInventory
    Private m_AC As GAccessControlDTA

    Public Sub New(ByVal AccessControl As GAccessControlDTA)
        m_AC = AccessControl
    End Sub

    Public Function IsProductDeposit(ByVal Filter As GSDControl.GProductFilter) As Boolean
        ' Returns False when either the filter or its Ticket is Nothing.
        If Filter IsNot Nothing AndAlso Filter.Ticket IsNot Nothing Then
            Return Filter.Ticket.DepositAllowed.Value
        End If
        Return False
    End Function
End Class
