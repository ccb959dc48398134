''' <summary>
''' The criteria of one filter, numbered from 1.
''' </summary>
Public Class GCollectionGCriteria
    Implements IEnumerable

    ''' <summary>
    ''' A Visual Basic Collection, so positions run from 1 to Count.
    ''' </summary>
    Private ReadOnly Items As New Collection

    Public Sub Add(ByVal Item As GCriteria)
        Items.Add(Item)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As GCriteria
        Get
            ' Index 1 is the first criterion added; 0 or above Count throws.
            Return CType(Items(Index), GCriteria)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' Walks the criteria in the order they were added.
        Return Items.GetEnumerator()
    End Function
End Class
