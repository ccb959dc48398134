''' <summary>
''' The sector library of contract customers. Init reads the company's settings from
''' GB.GPath\INI\GICSector.ini: [FollowUp] Folder, the folder of the customers' follow-up sheets
''' (relative to GB.GPath unless rooted; a section [FollowUp.&lt;company&gt;] wins over [FollowUp]).
''' </summary>
Public Class GGICSector
    ''' <summary>False, with GB.Error set, when no folder is set or it doesn't exist.</summary>
    Public Function Init(ByVal CompanyCode As GBasic.GBString) As Boolean
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        Dim Config As New GBasic.GConfig
        Config.Init(IO.Path.Combine(IO.Path.Combine(GB.GPath, "INI"), "GICSector.ini"))
        Dim Folder As String = ""
        If Not Config.ReadString("FollowUp." & CompanyCode.Value, "Folder", "", Folder) Then Config.ReadString("FollowUp", "Folder", "", Folder)
        Folder = Folder.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If Folder <> "" AndAlso Not IO.Path.IsPathRooted(Folder) Then Folder = IO.Path.Combine(GB.GPath, Folder)
        If Folder = "" OrElse Not IO.Directory.Exists(Folder) Then
            GB.Error.InitWithStringAndLog(GBasicCS.TraceLevel.Error, GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoConfigFind) & " " & Config.FileName, "GGICSector", "Init", "[FollowUp] Folder=" & Folder)
            Return False
        End If
        GContractFollowup.Folder = Folder
        Return True
    End Function
End Class
