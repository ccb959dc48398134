''' <summary>
''' Stores numbering counters in the NumCounter table, keyed by company and code, and advances them.
''' Find loads a counter into the caller's object. SetNextValue adds StepValue to CurrentValue, and
''' GetCurrentValue refuses a value past EndValue unless an interactive user corrects the counter.
''' IsDeleteValid lists the column exports that use a counter and asks for confirmation. Delete
''' unlinks those exports and removes the row in the same transaction. The write methods share one
''' pattern: when GCommit is True they begin a transaction and end it with their own success.
''' </summary>
Friend Class GMNumCounter

    ''' <summary>
    ''' With GCommit False, the insert runs inside the caller's transaction. A failed
    ''' BeginTransaction skips the insert and returns False.
    ''' </summary>
    Public Function AddNew(ByVal NumCounter As GNumCounter, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        If GCommit Then
            Success = GGlobal.MDB.BeginTransaction
        End If
        If Success Then
            Dim SQL As String = "INSERT INTO NumCounter (CompanyCode,Code,Label,CurrentValue"
            SQL = SQL & ",EndValue,StepValue,Comment)"
            SQL = SQL & "VALUES(" & NumCounter.CompanyCode.VBtoSQL()
            SQL = SQL & "," & NumCounter.Code.VBtoSQL()
            SQL = SQL & "," & NumCounter.Label.VBtoSQL()
            SQL = SQL & "," & NumCounter.CurrentValue.VBtoSQL()
            SQL = SQL & "," & NumCounter.EndValue.VBtoSQL()
            SQL = SQL & "," & NumCounter.StepValue.VBtoSQL()
            SQL = SQL & "," & NumCounter.Comment.VBtoSQL()
            SQL = SQL & ")"
            Success = GGlobal.MDB.ExecuteQuery(SQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Success)
        End If
        AddNew = Success
    End Function
    Public Function Delete(ByVal NumCounter As GNumCounter, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True

        If GCommit Then Success = GGlobal.MDB.BeginTransaction
        ' Passing False keeps the unlinking inside this transaction. If unlinking fails, the row
        ' is not deleted, and with GCommit the transaction is ended with False.
        If Success Then Success = GGlobal.MColExp.UnlinkAllColExpFromNumCounter(NumCounter, False)
        If Success Then
            Dim SQL As String = "DELETE FROM NumCounter WHERE Code" & NumCounter.Code.VBtoSQLEgal()
            SQL = SQL & " AND CompanyCode" & NumCounter.CompanyCode.VBtoSQLEgal()
            Success = GGlobal.MDB.ExecuteQuery(SQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Success)
        End If

        Delete = Success

    End Function
    ''' <summary>
    ''' Code and CompanyCode identify the row and are never changed; all other columns are
    ''' overwritten from NumCounter.
    ''' </summary>
    Public Function Update(ByVal NumCounter As GNumCounter, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim SQL As String

        If GCommit Then Success = GGlobal.MDB.BeginTransaction
        If Success Then
            SQL = "UPDATE NumCounter SET Label=" & NumCounter.Label.VBtoSQL()
            SQL = SQL & ",CurrentValue=" & NumCounter.CurrentValue.VBtoSQL()
            SQL = SQL & ",EndValue=" & NumCounter.EndValue.VBtoSQL()
            SQL = SQL & ",StepValue=" & NumCounter.StepValue.VBtoSQL()
            SQL = SQL & ",Comment=" & NumCounter.Comment.VBtoSQL()
            SQL = SQL & " WHERE Code" & NumCounter.Code.VBtoSQLEgal()
            SQL = SQL & " AND CompanyCode" & NumCounter.CompanyCode.VBtoSQLEgal()
            Success = GGlobal.MDB.ExecuteQuery(SQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Success)
        End If
        Update = Success

    End Function
    ''' <summary>
    ''' Succeeds only on exactly one matching row. Otherwise it records ENumCounterNotFound with the
    ''' code in GGEXPI.Error, returns False and leaves NumCounter unchanged.
    ''' </summary>
    Public Function Find(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef NumCounter As GNumCounter) As Boolean
        Dim Result As GBasic.GMDBResultSet = Nothing
        Dim SQL As String = "SELECT " & GetFieldList()
        Dim Success As Boolean
        Dim NumRows As Integer

        SQL = SQL & " FROM NumCounter WHERE Code" & Code.VBtoSQLEgal()
        SQL = SQL & " AND CompanyCode" & CompanyCode.VBtoSQLEgal()
        Success = GGlobal.MDB.ExecuteQueryWithResult(SQL, Result, NumRows)
        Success = Success And (NumRows = 1)
        If Success Then
            InitWithResult(Result, NumCounter)
        Else
            GGlobal.GGEXPI.Error.Init(GGlobal.MMessage, 44, EGMNumCounter.ENumCounterNotFound, 0, "GMNumCounter", "Find", Code.Value)
        End If
        Find = Success
    End Function
    Private Function GetFieldList() As String
        GetFieldList = "CompanyCode,Code,Label,CurrentValue,EndValue,StepValue,Comment"
    End Function
    Private Sub InitWithResult(ByVal result As GBasic.GMDBResultSet, ByRef NumCounter As GNumCounter)
        NumCounter.CompanyCode.SQLtoVB(result.rdoColumns("CompanyCode").Value)
        NumCounter.Code.SQLtoVB(result.rdoColumns("Code").Value)
        NumCounter.Label.SQLtoVB(result.rdoColumns("Label").Value)
        ' The numeric columns are assigned to Value directly, while the text columns go through
        ' SQLtoVB.
        NumCounter.CurrentValue.Value = result.rdoColumns("CurrentValue").Value
        NumCounter.EndValue.Value = result.rdoColumns("EndValue").Value
        NumCounter.StepValue.Value = result.rdoColumns("StepValue").Value
        NumCounter.Comment.SQLtoVB(result.rdoColumns("Comment"))
    End Sub

    Public Function IsDeleteValid(ByVal NumCounter As GNumCounter) As Boolean
        Dim DeleteMsg As New Collection
        Dim DeleteList As New GUI.GDeleteList
        Dim ColExp As New GColExp
        Dim success As Boolean
        Dim found As Boolean
        Dim MessageColumn As String
        Dim MessageLineCode As String

        success = True
        ' Walks every column export that uses the counter, building one line per export with its
        ' line code and its column number.
        found = GGlobal.MColExp.FindFirstColExpUsingNumCounter(NumCounter, ColExp)
        Do While found
            MessageColumn = GGlobal.MMessage.FindMessage(32, 3)
            MessageLineCode = GGlobal.MMessage.FindMessage(32, 4)
            ' NumOrder is padded to two digits, so column 3 appears as "03".
            DeleteMsg.Add(MessageLineCode & " " & ColExp.Line_Code.Value & " - " & MessageColumn & " " & ColExp.NumOrder.ToString("00"), Nothing)
            found = GGlobal.MColExp.FindNextColExpUsingNumCounter(ColExp)
        Loop
        ' With no users, the method returns True without showing a dialog; otherwise deletion is
        ' allowed only if the user closes the list with OK.
        If DeleteMsg.Count > 0 Then
            DeleteList.EnableDelete = True
            DeleteList.ObjectCode = NumCounter.Code.Value

            success = (GUIGUIGlobal_definst.GU.ShowDeleteList(DeleteList, DeleteMsg) = Windows.Forms.DialogResult.OK)
        End If

        IsDeleteValid = success
    End Function

    ''' <summary>
    ''' Does not compare against EndValue; GetCurrentValue checks that later. An arithmetic overflow
    ''' in the addition jumps to the handler, which records ENumCounterOverFlow under the name
    ''' "Calculate" and returns False without changing CurrentValue.
    ''' </summary>
    Public Function SetNextValue(ByRef NumCounter As GNumCounter) As Boolean

        On Error GoTo ErrorHandler

        NumCounter.CurrentValue.Value = NumCounter.CurrentValue.Value + NumCounter.StepValue.Value
        SetNextValue = True

        Exit Function
ErrorHandler:
        GGlobal.GGEXPI.Error.Init(GGlobal.MMessage, 44, EGMNumCounter.ENumCounterOverFlow, 0, "GMNumCounter", "Calculate", NumCounter.Code.Value)
        SetNextValue = False

    End Function

    ''' <summary>
    ''' An exceeded counter is recorded as an error first. In interactive mode the counter is shown
    ''' for editing and checked again. In Automatic mode the failure stands, and CurrentValue is
    ''' left untouched.
    ''' </summary>
    Public Function GetCurrentValue(ByVal NumCounter As GNumCounter, ByRef CurrentValue As String) As Boolean
        Dim Success As Boolean

        Success = Not NumCounter.IsExceeded
        If Not (Success) Then
            GGlobal.GGEXPI.Error.Init(GGlobal.MMessage, 44, EGMNumCounter.ENumCounterExceeded, 0, "GMNumCounter", "GetCurrentValue", NumCounter.Code.Value & "=" & NumCounter.CurrentValue.Value)
            If Not (GGlobal.Automatic) Then
                NumCounter.Show(True)
                Success = Not NumCounter.IsExceeded
            End If
        End If
        If Success Then
            CurrentValue = NumCounter.CurrentValue.Value
        End If
        GetCurrentValue = Success
    End Function
    Public Function IsCurrentValueExceeded(ByVal CurrentValue As Double, ByVal EndValue As Double, ByVal StepValue As Double) As Boolean
        ' And binds tighter than Or, giving two cases. For step 1 and end 100, current 101 is
        ' exceeded. For step -1 and end 0, current -1 is exceeded. A step of 0 is never exceeded.
        IsCurrentValueExceeded = (StepValue < 0) And (CurrentValue < EndValue) Or
                                    (StepValue > 0) And (CurrentValue > EndValue)
    End Function
    ''' <summary>
    ''' Implicit values starting at 0, used as message codes in domain 44 through Error.Init.
    ''' </summary>
    Private Enum EGMNumCounter
        ENumCounterNotFound
        ENumCounterExceeded
        ENumCounterOverFlow
    End Enum
End Class
