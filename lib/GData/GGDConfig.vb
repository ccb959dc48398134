''' <summary>
''' The company settings the sale and accounting libraries read (table Config).
''' </summary>
Public Class GGDConfig
    Public FrenchFiscalRule As Boolean
    Public UseControlTicketNumber As New GBasic.GBBoolean
    Public TermPayment_Code As New GBasic.GBString
    Public StartDate As New GBasic.GBDate
    Public EndDate As New GBasic.GBDate
End Class
