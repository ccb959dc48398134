''' <summary>
''' Looks up message text by code in two fixed domains, 54 for global errors and 56 for global
''' messages, and optionally passes it through the translator's GetCleanMessage; the two public
''' methods differ only in domain and in the CleanMsg default.
''' </summary>
Friend Class GMMsg

    Public Function GetGlobalErrMessage(ByRef Code As GDeclaration.ERunGlobalErrMsg, Optional ByRef CleanMsg As Boolean = True) As String
        Dim Domain As Short = 54

        Return GetMessage(Domain, CShort(Code), CleanMsg)

    End Function


    Public Function GetGlobalMessage(ByRef Code As GDeclaration.EGlobalMessage, Optional ByRef CleanMsg As Boolean = False) As String
        Dim Domain As Short = 56

        Return GetMessage(Domain, CShort(Code), CleanMsg)

    End Function
    Private Function GetMessage(ByRef domain As Short, ByRef Code As Short, ByRef CleanMsg As Boolean) As String
        Dim Message As String = GGlobal.MMessage.FindMessage(domain, Code)
        If CleanMsg Then
            Message = GUIGUIGlobal_definst.GU.Translator.GetCleanMessage(Message)
        End If
        Return Message
    End Function


End Class
