''' <summary>The main product of a sale, with its link tickets.</summary>
Public Class GSaleOpeMain
    Inherits GSaleOpe
    Public StatusAdditionalProducts As GSaleOpeLink() = {}

    Friend Sub New(ByVal ti As GTicketInfo, ByVal ValidityDate As Date)
        MyBase.New(ti, ValidityDate)
    End Sub
End Class
