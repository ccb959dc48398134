''' <summary>A whole number read from or written to a data base, with a null state (written as NULL).</summary>
Partial Public Class GBInteger
    Private mValue As Integer
    ''' <summary>
    ''' A new GBInteger is null; only setting Value clears this, so New() is null while New(0) is 0.
    ''' </summary>
    Private mIsNull As Boolean = True

    Public Sub New()
    End Sub

    Public Sub New(ByVal Value As Integer)
        Me.Value = Value
    End Sub

    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal v As Integer)
            mValue = v
            mIsNull = False
        End Set
    End Property

    Public Function IntegerIsNull() As Boolean
        Return mIsNull
    End Function

    Public Sub SetNull()
        ' Keeps the value at 0 while null, so reading a null gives 0.
        mValue = 0
        mIsNull = True
    End Sub

    Public Function VBtoSQL(Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer) As String
        If mIsNull Then Return "NULL"
        Return mValue.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub SQLToVB(ByVal Column As Object)
        If Column Is Nothing OrElse IsDBNull(Column) Then
            SetNull()
        Else
            ' CInt rounds a fractional value to the nearest even number, 2.5 giving 2, and throws
            ' when it does not fit an Integer.
            Value = CInt(Column)
        End If
    End Sub
End Class
