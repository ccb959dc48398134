''' <summary>
''' Codes with their company, in the order they were added.
''' </summary>
Public Class GCollectionGCodeAndCompany
    Implements IEnumerable

    Private ReadOnly Items As New List(Of GCodeAndCompany)

    Public Sub Add(ByVal Item As GCodeAndCompany)
        Items.Add(Item)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Items.GetEnumerator()
    End Function
End Class
