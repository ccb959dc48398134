' Holds the single Notification row (short name, user credentials, configuration service URL and
' last call time) and moves it between the database and memory. Find reads the first row through
' GGlobal.MDB, converting each column from its SQL form, and returns Nothing if the query fails,
' the table is empty or the service URL is empty. Update writes the current fields back inside a
' transaction and, only on success, stores this instance in GDataProxy._notification so the cached
' copy matches the table.
Imports GBasic
Imports GKDLibCS
Imports DALTALIN.PermissionService
Imports DALTALIN.ConfigurationServiceProxy

Public Class GNotificationConfig
    Public ShortName As String
    Public UserName As String
    Public Password As String
    Public ConfigurationServiceURL As String
    Public LastCall As Date

    Public Function Update() As Boolean
        Dim SQLQuery As String

        ' The UPDATE has no WHERE clause, so it overwrites every row of Notification with these
        ' values.
        SQLQuery = "UPDATE Notification SET ShortName=" & GBString.VBtoSQL(ShortName)
        SQLQuery &= ", UserName=" & GBString.VBtoSQL(UserName)
        SQLQuery &= ", Password=" & GBString.VBtoSQL(Password)
        SQLQuery &= ", ConfigurationServiceURL=" & GBString.VBtoSQL(ConfigurationServiceURL)
        SQLQuery &= ", LastCall=" & New GBDate(LastCall).DateTimeVBtoSQL(GGlobal.MDB.BaseType)

        ' EndTransaction runs even when BeginTransaction failed and receives the combined result,
        ' so a failed execute is not committed as success.
        Update = GGlobal.MDB.BeginTransaction
        If Update Then
            Update = GGlobal.MDB.ExecuteQuery(SQLQuery)
        End If
        GGlobal.MDB.EndTransaction(Update)

        ' The cache is replaced only after a successful write, so a failed update leaves the
        ' previous object in GDataProxy.
        If Update Then
            GDataProxy._notification = Me
        End If
    End Function

    Friend Shared Function Find() As GNotificationConfig
        Dim Res As New GNotificationConfig
        Dim SQLQuery As String
        Dim RSet As GBasic.GMDBResultSet = Nothing
        Dim LastCallDate As GBDate

        SQLQuery = "SELECT * FROM Notification"
        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(SQLQuery, RSet) Then
            Return Nothing
        End If

        ' An empty result is reported as a missing table, and only the first row is read.
        If RSet.EOF Then
            GGlobal.GB.Error.InitWithString("Table Notification not found in DALTALIN", GBasic.GDeclaration.EErrorLevel.eError, _
                "GNotification", System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return Nothing
        End If
        Res.ShortName = GBasic.GBString.ConvertFromSQL(RSet.rdoColumns("ShortName").Value)
        Res.UserName = GBasic.GBString.ConvertFromSQL(RSet.rdoColumns("UserName").Value)
        Res.Password = GBasic.GBString.ConvertFromSQL(RSet.rdoColumns("Password").Value)
        Res.ConfigurationServiceURL = GBasic.GBString.ConvertFromSQL(RSet.rdoColumns("ConfigurationServiceURL").Value)
        LastCallDate = New GBDate
        LastCallDate.SQLToVB(RSet.rdoColumns("LastCall").Value)
        Res.LastCall = LastCallDate.Value
        ' An empty service URL rejects the whole record, even when the other fields are set.
        If String.IsNullOrEmpty(Res.ConfigurationServiceURL) Then
            GGlobal.GB.Error.InitWithString("Notification parameters empty", GBasic.GDeclaration.EErrorLevel.eError, _
                "GNotification", System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return Nothing
        End If
        Return Res
    End Function
End Class
