''' <summary>A reference criterion: its code, data type, flags and comparison flags.</summary>
Friend Class GRefCriteria
    Public Code As Short
    Public DataType As Byte
    Public Flag As Short
    Public ComparisonFlag As Short

    Public Sub New(ByVal Code As Short, ByVal DataType As Byte, ByVal Flag As Short, ByVal ComparisonFlag As Short)
        Me.Code = Code
        Me.DataType = DataType
        Me.Flag = Flag
        Me.ComparisonFlag = ComparisonFlag
    End Sub
End Class
