''' <summary>The members of GGenericCollection that the DTA provider (003) uses: 1-based index, removal by key, enumeration.</summary>
Partial Public Class GGenericCollection(Of T)
    Implements IEnumerable(Of T)

    ''' <summary>
    ''' Adds 1-based index access (Item(1) is the first added), key removal, array copy and
    ''' enumeration in add order over GGenericCollection's list and key map.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As T
        Get
            Return mItems(Index - 1)
        End Get
    End Property

    Public Sub Remove(ByVal Key As String)
        ' An unknown key throws here, before the list changes; List.Remove drops the first equal
        ' item.
        mItems.Remove(mKeys(Key))
        mKeys.Remove(Key)
    End Sub

    Public Function ToArray() As T()
        Return mItems.ToArray()
    End Function

    Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return mItems.GetEnumerator()
    End Function

    ''' <summary>
    ''' Non-generic enumerator, for callers that take plain IEnumerable.
    ''' </summary>
    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mItems.GetEnumerator()
    End Function
End Class
