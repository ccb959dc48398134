Partial Public Class GGBasic
    Public SQLConverter As New GSQLConverter
    Public FSystem As New GFileSystem
    ''' <summary>The label of the season in use, shown in report headers.</summary>
    Public ActiveSeasonLabel As String = ""
    ''' <summary>The data base login the program runs under, handed on in ODBC connection strings.</summary>
    Public UserName As String = ""
    Public Password As String = ""

    ''' <summary>Text made fit for a quoted report formula: a quote is doubled.</summary>
    Public Function VBtoCR(ByVal Text As String) As String
        Return Text.Replace("'", "''")
    End Function

    ''' <summary>Text padded with blanks to Width characters, for aligned header lines.</summary>
    Public Function Tabul(ByVal Text As String, ByVal Width As Integer) As String
        Return Text.PadRight(Width)
    End Function

    Public Shared Function IsDBValueNull(ByVal Value As Object) As Boolean
        Return Value Is Nothing OrElse IsDBNull(Value)
    End Function

    ''' <summary>
    ''' One SQL condition on Criteria: a comma list gives IN, a pattern with % or _ gives LIKE, else =;
    ''' Egality False gives the negation. Numeric leaves the values unquoted.
    ''' </summary>
    Public Function CreateSQLLimitation(ByVal Egality As Boolean, ByVal Criteria As String, ByVal Value As String, ByVal Numeric As Boolean) As String
        If InStr(Value, ",") <> 0 Then
            Return Criteria & If(Egality, " IN (", " NOT IN (") & If(Numeric, Value, PrepareEnumCriteria(Value)) & ")"
        End If
        Dim v As String = If(Numeric, Value, "'" & Value.Replace("'", "''") & "'")
        If InStr(Value, "%") <> 0 OrElse InStr(Value, "_") <> 0 Then
            Return Criteria & If(Egality, " LIKE ", " NOT LIKE ") & v
        End If
        Return Criteria & If(Egality, "=", "<>") & v
    End Function

    ''' <summary>"a, b" gives "'a','b'".</summary>
    Public Function PrepareEnumCriteria(ByVal Value As String) As String
        Dim parts As New List(Of String)
        For Each s As String In Value.Split(","c)
            parts.Add("'" & Trim(s).Replace("'", "''") & "'")
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>A comma list of tickets as quoted product codes (a minimum unit keeps its number).</summary>
    Public Function PrepareTicketEnumCriteria(ByVal Value As String) As String
        Dim parts As New List(Of String)
        For Each s As String In Value.Split(","c)
            Dim t As New GTicketCodeUsage("", s)
            parts.Add("'" & If(t.Code <> "", t.Code, CStr(t.Usage)).Replace("'", "''") & "'")
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>The item of Col under Key, or Nothing.</summary>
    Public Function FindColItem(ByVal Col As Collection, ByVal Key As String) As Object
        If Col Is Nothing OrElse Not Col.Contains(Key) Then Return Nothing
        Return Col(Key)
    End Function
End Class
