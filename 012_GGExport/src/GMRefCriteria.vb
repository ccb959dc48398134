''' <summary>
''' Holds a fixed in-memory table of reference criteria, each with a code, data type, flag and
''' comparison flag, and copies an entry into the caller's object on request. InitRefCriteria must
''' run before Find; otherwise the collection is empty and every lookup returns False.
''' </summary>
Friend Class GMRefCriteria

    ''' <summary>
    ''' Entries are keyed by their code as a string, so Find converts the enum with CStr the same
    ''' way.
    ''' </summary>
    Private RefCriterias As New GBasic.GGenericCollection(Of GRefCriteria)

    Public Sub InitRefCriteria()

        ' Codes run from 0 through 32 without gaps; an ERRefCriteria value is found only if its
        ' number matches one of them.
        AddNewRefCriteria(0, 0, 4630, 3)
        AddNewRefCriteria(1, 0, 8259, 3)
        AddNewRefCriteria(2, 0, 8259, 3)
        AddNewRefCriteria(3, 0, 8259, 3)
        AddNewRefCriteria(4, 0, 12639, 3)
        AddNewRefCriteria(5, 0, 8287, 3)
        AddNewRefCriteria(6, 0, 8513, 3)
        AddNewRefCriteria(7, 0, 8517, 3)
        AddNewRefCriteria(8, 1, 8, 3)
        AddNewRefCriteria(9, 1, 8257, 3)
        AddNewRefCriteria(10, 5, 8287, 3)
        AddNewRefCriteria(11, 0, 8517, 3)
        AddNewRefCriteria(12, 0, 4, 3)
        AddNewRefCriteria(13, 0, 17792, 3)
        AddNewRefCriteria(14, 0, 8513, 3)
        AddNewRefCriteria(15, 1, 16, 3)
        AddNewRefCriteria(16, 4, 8257, 127)
        AddNewRefCriteria(17, 2, 8257, 127)
        AddNewRefCriteria(18, 0, 16, 3)
        AddNewRefCriteria(19, 0, 257, 3)
        AddNewRefCriteria(20, 0, 257, 3)
        AddNewRefCriteria(21, 1, 17408, 3)
        AddNewRefCriteria(22, 5, 17408, 3)
        AddNewRefCriteria(23, 0, 4, 3)
        AddNewRefCriteria(24, 5, 8193, 3)
        AddNewRefCriteria(25, 0, 18304, 3)
        AddNewRefCriteria(26, 0, 17408, 3)
        AddNewRefCriteria(27, 0, 17792, 3)
        AddNewRefCriteria(28, 2, 8257, 127)
        AddNewRefCriteria(29, 0, 16384, 3)
        AddNewRefCriteria(30, 0, 8515, 3)
        AddNewRefCriteria(31, 0, 4, 3)
        AddNewRefCriteria(32, 0, 4, 3)

    End Sub
    Private Sub AddNewRefCriteria(ByVal Code As Short, ByVal DataType As Byte, ByVal Flag As Short, ByVal ComparisonFlag As Short)
        RefCriterias.Add(New GRefCriteria(Code, DataType, Flag, ComparisonFlag), CStr(Code))
    End Sub

    ''' <summary>
    ''' Copies the four fields into the caller's instance instead of returning the stored object, so
    ''' changes to RefCriteria do not alter the table. On a miss, RefCriteria is left unchanged.
    ''' </summary>
    Public Function Find(ByVal Code As GDeclaration.ERefCriteria, ByRef RefCriteria As GRefCriteria) As Boolean
        If RefCriterias.ExistItem(CStr(Code)) Then
            Dim FoundRefCriteria As GRefCriteria = RefCriterias.Item(CStr(Code))
            With RefCriteria
                .Code = FoundRefCriteria.Code
                .DataType = FoundRefCriteria.DataType
                .Flag = FoundRefCriteria.Flag
                .ComparisonFlag = FoundRefCriteria.ComparisonFlag
            End With
            Find = True
        Else
            Find = False
        End If
    End Function

End Class
