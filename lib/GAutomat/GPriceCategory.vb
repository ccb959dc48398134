''' <summary>A price group of the data model and the tickets priced in it.</summary>
Public Class GPriceCategory
    Public Code As String
    Public Label As String
    Friend FixedPrice As Decimal?
    Friend OnlyTicketCode As String = ""
    ''' <summary>
    ''' Nothing until the first Load, then cached for the life of the category.
    ''' </summary>
    Private Products As List(Of GTicketInfo)
    Private ReadOnly Aut As GGAutomat

    Friend Sub New(ByVal Aut As GGAutomat, ByVal Code As String, ByVal Label As String)
        Me.Aut = Aut : Me.Code = Code : Me.Label = Label
    End Sub

    Private Function Load() As List(Of GTicketInfo)
        If Products Is Nothing Then
            ' An empty OnlyTicketCode keeps every ticket of the group. FixedPrice is copied onto
            ' each ticket here, even when it is Nothing, and only on this first load. Changing
            ' FixedPrice or OnlyTicketCode afterwards has no effect on the cached list.
            Products = Aut.FindTickets(Code).Where(Function(t) OnlyTicketCode = "" OrElse t.TicketCode = OnlyTicketCode).ToList()
            For Each t As GTicketInfo In Products
                t.FixedPrice = FixedPrice
            Next
        End If
        Return Products
    End Function

    Public Function GetProductsCount() As Integer
        Return Load().Count
    End Function

    Public Function GetProduct(ByVal Index As Integer) As GTicketInfo
        ' An Index outside 0 to GetProductsCount()-1 makes the List throw
        ' ArgumentOutOfRangeException.
        Return Load()(Index)
    End Function

    Public Overrides Function ToString() As String
        Return Label
    End Function
End Class
