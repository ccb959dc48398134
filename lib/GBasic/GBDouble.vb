Imports System.Globalization

''' <summary>A number read from or written to a data base, with a null state (written as NULL).</summary>
Partial Public Class GBDouble
    ''' <summary>
    ''' Held at 0 whenever the value is null.
    ''' </summary>
    Private mValue As Double
    ''' <summary>
    ''' A new GBDouble is null; only setting Value clears this, so New() is null while New(0) is 0.
    ''' </summary>
    Private mIsNull As Boolean = True

    Public Sub New()
    End Sub

    Public Sub New(ByVal Value As Double)
        Me.Value = Value
    End Sub

    Public Property Value() As Double
        Get
            Return mValue
        End Get
        Set(ByVal v As Double)
            mValue = v
            mIsNull = False
        End Set
    End Property

    Public Function DoubleIsNull() As Boolean
        Return mIsNull
    End Function

    Public Sub SetNull()
        mValue = 0
        mIsNull = True
    End Sub

    Public Overrides Function ToString() As String
        Return mValue.ToString()
    End Function

    Public Function VBtoSQL(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        If mIsNull Then Return "NULL"
        ' "R" with the invariant culture gives "." decimals and enough digits to read the same
        ' double back.
        Return mValue.ToString("R", CultureInfo.InvariantCulture)
    End Function

    Public Function VBtoSQLEgal(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        ' For a WHERE clause: " IS NULL", or "=" and the number, as in "=1.5"; the leading space
        ' lets it follow a column name.
        If mIsNull Then Return " IS NULL"
        Return "=" & VBtoSQL()
    End Function

    Public Sub SQLToVB(ByVal Column As Object)
        If Column Is Nothing OrElse IsDBNull(Column) Then
            SetNull()
        Else
            ' Converts with the invariant culture, so a text column "1.5" reads as 1.5 on any
            ' machine.
            Value = Convert.ToDouble(Column, CultureInfo.InvariantCulture)
        End If
    End Sub
End Class
