''' <summary>
''' The ticket codes of a request, indexed from 1 like a Visual Basic Collection.
''' </summary>
Public Class GCollectionGRTicketCode
    Implements IEnumerable

    ''' <summary>
    ''' Backing store, indexed from 0; the Item property shifts the index by one so callers keep
    ''' 1-based access.
    ''' </summary>
    Private ReadOnly Items As New List(Of GRTicketCode)

    ''' <summary>
    ''' Key, Before and After are accepted but not read: each item goes to the end, so order is the
    ''' order of calls and duplicates are kept.
    ''' </summary>
    Public Sub Add(ByVal Item As GRTicketCode, Optional ByVal Key As Object = Nothing, Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
        Items.Add(Item)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As GRTicketCode
        Get
            ' Index 1 reads Items(0); Index 0 or Count + 1 throws ArgumentOutOfRangeException from
            ' the list.
            Return Items(Index - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Items.GetEnumerator()
    End Function
End Class
