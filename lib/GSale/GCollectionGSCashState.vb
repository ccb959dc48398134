''' <summary>
''' Till sessions as a VB collection: 1-based Item by index or key.
''' </summary>
Public Class GCollectionGSCashState
    Implements IEnumerable
    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection: positions run from 1 to Count, and adding a key
    ''' that is already present throws.
    ''' </summary>
    Private ReadOnly Items As New Collection

    Public Sub Add(ByVal Item As GSCashState, Optional ByVal Key As String = Nothing, Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
        Items.Add(Item, Key, Before, After)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is either an Integer position from 1 to Count or a String key given to Add.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As GSCashState
        Get
            Return Items(Index)
        End Get
    End Property

    ''' <summary>
    ''' Items come out in collection order, which Before and After can change from insertion order.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Items.GetEnumerator()
    End Function
End Class
