''' <summary>
''' The data library: companies, contract customers, calendars, cashiers and settings of the
''' main data base (GB.GPath\DB\GData.mdb, a SQLite file made from GData.sql on first use).
''' </summary>
Partial Public Class GGData
    Friend Shared DataBase As GDDataBase
    Private MDB As GBasic.GMDB
    Public [Error] As New GBasic.GError

    ''' <summary>
    ''' Opens the main data base.
    ''' </summary>
    Public Function Init() As Boolean
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        Dim FileName As String = GB.GPath & "\DB\GData.mdb"
        DataBase = New GDDataBase
        If Not DataBase.Open(FileName) Then Return False
        MDB = New GBasic.GMDB
        If Not MDB.Init(FileName) Then Return False
        Return True
    End Function

    Public Function FindCompany(ByVal Code As GBasic.GBString, ByRef Company As GCompany) As Boolean
        Return FindRow(Company, "SELECT * FROM Company WHERE Code=@p0", Code.Value)
    End Function

    Private Function FindRow(ByVal Target As Object, ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Dim Rows = DataBase.Query(Sql, Values)
        If Rows.Count <> 1 Then Return False
        GDDataBase.Fill(Rows(0), Target)
        Return True
    End Function

    Public Function ExecuteQueryWithResult(ByVal Query As String, ByRef Result As GBasic.GMDBResultSet, ByRef Nbr As Integer) As Boolean
        Return MDB.ExecuteQueryWithResult(Query, Result, Nbr)
    End Function

    Public Function ExecuteQueryWithResultNoNbr(ByVal Query As String, ByRef Result As GBasic.GMDBResultSet) As Boolean
        Return MDB.ExecuteQueryWithResultNoNbr(Query, Result)
    End Function
End Class
