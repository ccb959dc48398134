''' <summary>A link ticket sold with a main product.</summary>
Public Class GSaleOpeLink
    Inherits GSaleOpe
    Public LinkQuantity As Integer

    Friend Sub New(ByVal lti As GLinkTicketInfo, ByVal ValidityDate As Date)
        MyBase.New(lti.TicketInfo, ValidityDate)
        LinkQuantity = lti.LinkQuantity
    End Sub
End Class
