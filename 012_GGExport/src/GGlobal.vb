''' <summary>
''' The export engine's shared objects: its data base (GB.GPath\Db\GGExport.db, made from
''' GGExport.sql), its message data base, the entry object GGEXPI, the managers, the run mode and
''' the export file being written.
''' </summary>
Friend Module GGlobal
    Friend GGEXPI As New GGExport
    Friend MDB As New GBasic.GMDB
    Friend MMessage As New GBasic.GMMessage
    Friend MMsg As New GMMsg
    Friend MColExp As New GMColExp
    Friend MNumCounter As New GMNumCounter
    Friend BatchFile As New GBatchFile
    ''' <summary>True when the engine runs unattended: no window is opened.</summary>
    Friend Automatic As Boolean
    ''' <summary>Every trace line of the run, in order (batch, table and line traces).</summary>
    Friend Traces As New List(Of String)

    ''' <summary>The text of the last error, with its info when there is one.</summary>
    Friend Function ErrMessage() As String
        Dim Err As GBasic.GError = GGEXPI.Error
        If Err.Info = "" Then Return Err.message.Message
        Return Err.message.Message & " (" & Err.Info & ")"
    End Function

    Friend Sub AddTrace(ByVal Text As String)
        Traces.Add(Text)
        Console.WriteLine(Text)
    End Sub
End Module
