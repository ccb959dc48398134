''' <summary>
''' The rows of one FindFirst call, handed out one by one by FindNext.
''' </summary>
Friend Class GSCursor
    Private Rows As List(Of Dictionary(Of String, Object))
    Private Index As Integer

    Friend Function First(ByVal Sql As String, ByVal Target As Object, ByVal ParamArray Values() As Object) As Boolean
        Rows = GSLGlobal.Sale.DataBase.Query(Sql, Values)
        Index = -1
        Return [Next](Target)
    End Function

    Friend Function [Next](ByVal Target As Object) As Boolean
        If Rows Is Nothing Then Return False
        Index += 1
        If Index >= Rows.Count Then Return False
        GData.GDDataBase.Fill(Rows(Index), Target)
        Return True
    End Function
End Class
