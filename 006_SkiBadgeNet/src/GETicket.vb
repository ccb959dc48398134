''' <summary>
''' A ticket in the basket: the chosen GSTicket with its quantity, and its sale in the automaton
''' (or a reservation's sale operation).
''' </summary>
Friend Class GETicket
    Inherits GSTicket
    ''' <summary>
    ''' Passed to SaleInfo.Validate. It is 1 for a ticket picked from the list, and the sale's own
    ''' quantity when built from a sale.
    ''' </summary>
    Public QtyAsked As Integer = 1
    Public TInf As GAutomat.GTicketInfo
    Public SaleInfo As GAutomat.GSaleInfo

    ''' <summary>
    ''' Copies the catalogue ticket's data. SaleInfo stays Nothing until PrepareSale, and the sale
    ''' methods below all need it.
    ''' </summary>
    Public Sub New(ByVal st As GSTicket)
        TInf = st.TicketInfo
        Code = st.Code
        Usage = st.Usage
        PriceWithLT = st.PriceWithLT
        TicketPrice = st.TicketPrice
        LinkTickets = st.LinkTickets
        ILabel = st.GetILabel()
    End Sub

    ''' <summary>
    ''' Built from a sale that already exists, so SaleInfo is set and PrepareSale isn't needed. Code
    ''' is the ticket code plus the usage, e.g. DAY with usage 2 gives "DAY2".
    ''' </summary>
    Public Sub New(ByVal si As GAutomat.GSaleInfo)
        SaleInfo = si
        TInf = si.TicketInfo
        QtyAsked = si.Quantity
        Code = TInf.TicketCode & CStr(TInf.Usage)
        Usage = TInf.Usage
        ILabel = TInf.GetProductLabel(CurrentLanguage)
    End Sub

    Public Function PrepareSale() As Boolean
        ' Uses the global context and validity date. A Nothing answer leaves SaleInfo empty and
        ' returns False.
        SaleInfo = Aut.PrepareSale(TInf, CurrentContext, CurrentValidityDate)
        Return SaleInfo IsNot Nothing
    End Function

    Public Sub ValidateLinkTicket(ByVal lt As GLinkTicket)
        SaleInfo.AddLinkTicket(lt.Info)
    End Sub

    Public Function ValidateSale() As Boolean
        Return SaleInfo.Validate(QtyAsked)
    End Function

    Public Function UpdateDynamicPrice() As Boolean
        Return SaleInfo.UpdateDynamicPrice()
    End Function

    Public Sub SetPhoto(ByVal FileName As String)
        SaleInfo.Photo = FileName
    End Sub
End Class
