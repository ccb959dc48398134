''' <summary>
''' A string value read from or written to a data base. An empty string stands for NULL: it is
''' written as NULL and a NULL column reads back as "".
''' </summary>
Partial Public Class GBString
    Private mValue As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal Value As String)
        Me.Value = Value
    End Sub

    Public Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal v As String)
            If v Is Nothing Then v = ""
            mValue = v
        End Set
    End Property

    Public Function StringIsNull() As Boolean
        Return mValue = ""
    End Function

    Public Sub SetNull()
        mValue = ""
    End Sub

    Public Overrides Function ToString() As String
        Return mValue
    End Function

    ''' <summary>The SQL literal of Value: 'text' with quotes doubled, or NULL.</summary>
    Public Function VBtoSQL(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        Return VBtoSQL(mValue)
    End Function

    Public Shared Function VBtoSQL(ByVal Value As String) As String
        If Value Is Nothing OrElse Value = "" Then Return "NULL"
        Return "'" & Value.Replace("'", "''") & "'"
    End Function

    ''' <summary>A comparison for a WHERE clause: ='text', or IS NULL.</summary>
    Public Function VBtoSQLEgal(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        Return VBtoSQLEgal(mValue)
    End Function

    Public Shared Function VBtoSQLEgal(ByVal Value As String) As String
        If Value Is Nothing OrElse Value = "" Then Return " IS NULL"
        Return "=" & VBtoSQL(Value)
    End Function

    ''' <summary>The opposite of VBtoSQLEgal: &lt;&gt;'text', or IS NOT NULL.</summary>
    Public Function VBtoSQLDiff(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        If mValue = "" Then Return " IS NOT NULL"
        Return "<>" & VBtoSQL(mValue)
    End Function

    Public Sub SQLToVB(ByVal Column As Object)
        Value = ConvertFromSQL(Column)
    End Sub

    ''' <summary>A column's value as text, "" for NULL.</summary>
    Public Shared Function ConvertFromSQL(ByVal Column As Object) As String
        If Column Is Nothing OrElse IsDBNull(Column) Then Return ""
        Return CStr(Column)
    End Function
End Class
