''' <summary>
''' The export engine's entry object (GGlobal.GGEXPI): the company it exports for and the last
''' error. Init opens the data bases and finds the company.
''' </summary>
Friend Class GGExport
    Public Company As New GData.GCompany

    ''' <summary>The last error, shared with GBasic (GB.Error).</summary>
    Public ReadOnly Property [Error]() As GBasic.GError
        Get
            Return GBasicGBGlobal_definst.GB.Error
        End Get
    End Property

    ''' <summary>
    ''' Opens the message data base (G7Path\Message\GMGGExport.mdb), the export data base and the
    ''' main data base, and reads the company CompanyCode. False, with Error set, on failure.
    ''' </summary>
    Public Function Init(ByVal CompanyCode As String) As Boolean
        Dim GB As GBasic.GGBasic = GBasicGBGlobal_definst.GB
        If Not GB.Init(True) Then Return False
        Dim MessageFile As String = IO.Path.Combine(IO.Path.Combine(GB.G7Path, "Message"), "GMGGExport.mdb")
        If Not GGlobal.MMessage.Init(MessageFile) Then
            GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoOpenMessage) & " " & MessageFile, "GGExport", "Init")
            Return False
        End If
        If Not GGlobal.MDB.Init("GGExport") Then Return False
        If Not GDataGDGlobal_definst.GD.Init() Then Return False
        If Not GDataGDGlobal_definst.GD.FindCompany(New GBasic.GBString(CompanyCode), Company) Then
            [Error].Init(GGlobal.MMessage, 44, 3, GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GGExport", "Init", CompanyCode)
            Return False
        End If
        Return True
    End Function
End Class
