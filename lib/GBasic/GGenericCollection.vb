''' <summary>
''' Items of one type kept in the order they were added and found again by a text key (any case).
''' </summary>
Partial Public Class GGenericCollection(Of T)
    Private ReadOnly mItems As New List(Of T)
    Private ReadOnly mKeys As New Dictionary(Of String, T)(StringComparer.OrdinalIgnoreCase)

    Public Sub Add(ByVal Item As T, ByVal Key As String)
        mKeys.Add(Key, Item)
        mItems.Add(Item)
    End Sub

    Public Function ExistItem(ByVal Key As String) As Boolean
        Return mKeys.ContainsKey(Key)
    End Function

    Default Public ReadOnly Property Item(ByVal Key As String) As T
        Get
            Return mKeys(Key)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return mItems.Count
        End Get
    End Property
End Class
