''' <summary>A link ticket of the ticket being sold, as offered and shown.</summary>
Friend Class GLinkTicket
    Public Info As GAutomat.GLinkTicketInfo
    Public LinkOptional As Boolean
    Public LinkQuantity As Integer
    Public Code As String
    Public Usage As Short
    Public Label As String
    Public UnitPriceWithCaution As Double

    ''' <summary>
    ''' The label is read in CurrentLanguage and the unit price at ValidityDateForPrice, both as
    ''' they stand when the link ticket is built.
    ''' </summary>
    Public Sub New(ByVal lti As GAutomat.GLinkTicketInfo)
        Info = lti
        LinkOptional = lti.LinkOptional
        LinkQuantity = lti.LinkQuantity
        Code = lti.TicketInfo.TicketCode
        Usage = lti.TicketInfo.Usage
        Label = lti.TicketInfo.GetProductLabel(CurrentLanguage)
        UnitPriceWithCaution = CDbl(lti.TicketInfo.GetUnitPriceWithCaution(ValidityDateForPrice))
    End Sub

    ''' <summary>
    ''' Reads the label again in the language now current.
    ''' </summary>
    Public Sub FindILabel()
        Label = Info.TicketInfo.GetProductLabel(CurrentLanguage)
    End Sub
End Class
