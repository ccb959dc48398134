''' <summary>
''' Empties and fills the ClientFollowup table through GGlobal.MDB. Both methods follow one pattern:
''' open a transaction only when GCommit is True, run a single statement only if that succeeded,
''' pass the outcome to EndTransaction, and on failure record class and method in GGlobal.GRCI.Error
''' before returning the Boolean.
''' </summary>
Class GMRClientFollowup

    Public Function DeleteAllGRClientFollowup(ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True
        If (GCommit) Then
            RC = GGlobal.MDB.BeginTransaction
        End If

        Dim Req As String

        Req = "DELETE FROM ClientFollowup"

        If (RC) Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If

        If (GCommit) Then
            GGlobal.MDB.EndTransaction(RC)
        End If

        If (Not RC) Then
            GGlobal.GRCI.Error.Class = "GMRClientFollowup"
            GGlobal.GRCI.Error.Method = "DeleteAllGRClientFollowup"
        End If

        DeleteAllGRClientFollowup = RC

    End Function

    ''' <summary>
    ''' The ten columns and ten values must stay in the same order; a column added to one list must
    ''' be added at the same place in the other.
    ''' </summary>
    Public Function AddNewGRClientFollowup(ByVal RClientFollowup As GRClientFollowup, ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True

        Dim Req As String

        Req = " INSERT INTO ClientFollowup"
        Req = Req & " (CompanyCode,Code,ClientCode,ClientName,"
        Req = Req & "ODate,Amount,Comment,ExternalRef,Status,OType)"

        Req = Req & " VALUES (" & RClientFollowup.CompanyCode.VBtoSQL
        Req = Req & "," & RClientFollowup.Code.VBtoSQL
        Req = Req & "," & RClientFollowup.ClientCode.VBtoSQL
        Req = Req & "," & RClientFollowup.ClientName.VBtoSQL
        ' The date literal is formatted for the connected database type.
        Req = Req & "," & RClientFollowup.ODate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & RClientFollowup.Amount.VBtoSQL()
        Req = Req & "," & RClientFollowup.Comment.VBtoSQL
        Req = Req & "," & RClientFollowup.ExternalRef.VBtoSQL
        ' Status and OType are appended directly rather than through VBtoSQL, so their plain text
        ' form goes into the statement unquoted.
        Req = Req & "," & RClientFollowup.Status
        Req = Req & "," & RClientFollowup.OType
        Req = Req & ")"

        If (GCommit) Then
            RC = GGlobal.MDB.BeginTransaction
        End If
        If (RC) Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If

        If (GCommit) Then
            GGlobal.MDB.EndTransaction(RC)
        End If

        If (Not RC) Then
            GGlobal.GRCI.Error.Class = "GRClientFollowup"
            GGlobal.GRCI.Error.Method = "AddNewGRClientFollowup"
            ' Company code and client code are joined with "-", e.g. "01" and "C42" give "01-C42".
            GGlobal.GRCI.Error.Info = RClientFollowup.CompanyCode.Value & "-" _
                                    & RClientFollowup.ClientCode.Value
        End If

        AddNewGRClientFollowup = RC

    End Function

End Class
