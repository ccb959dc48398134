''' <summary>Turns message texts into plain texts for display.</summary>
Public Class GTranslator
    ''' <summary>
    ''' Drops the accelerator marks of a label ("&amp;Save" gives "Save", "&amp;&amp;" gives "&amp;")
    ''' and the spaces around it.
    ''' </summary>
    Public Function GetCleanMessage(ByVal Message As String) As String
        Return If(Message, "").Replace("&&", ChrW(0)).Replace("&", "").Replace(ChrW(0), "&").Trim()
    End Function
End Class
