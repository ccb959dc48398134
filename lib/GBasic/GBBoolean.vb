''' <summary>A yes/no value read from or written to a data base: -1/0 on Access, 1/0 elsewhere.</summary>
Partial Public Class GBBoolean
    Public Value As Boolean

    Public Sub New()
    End Sub

    Public Sub New(ByVal Value As Boolean)
        Me.Value = Value
    End Sub

    Public Overrides Function ToString() As String
        Return Value.ToString()
    End Function

    Public Function VBtoSQL(ByVal BaseType As EDBDriverType) As String
        Return VBtoSQL(Value, BaseType)
    End Function

    Public Shared Function VBtoSQL(ByVal Value As Boolean, ByVal BaseType As EDBDriverType) As String
        If Not Value Then Return "0"
        If BaseType = EDBDriverType.gAccess Then Return "-1"
        Return "1"
    End Function

    ''' <summary>A NULL column reads as False; any non-zero number or "True" as True.</summary>
    Public Sub SQLToVB(ByVal Column As Object, Optional ByVal BaseType As EDBDriverType = EDBDriverType.gServer)
        If TypeOf Column Is GMDBColumn Then Column = CType(Column, GMDBColumn).Value ' callers hand the column itself
        If Column Is Nothing OrElse IsDBNull(Column) Then
            Value = False
        Else
            Value = CBool(Column)
        End If
    End Sub
End Class
