''' <summary>
''' Wraps one sellable product of the current price category. LoadAll rebuilds
''' GGlobal.STicketsCurrent, keeping only products that pass the sale check. LoadlinkTicket later
''' fills prices and linked products for one ticket, and GetILabel fetches its label per language on
''' demand.
''' </summary>
Friend Class GSTicket
    Dim m_Context As GAutomat.GDeclaration.EContext

    Dim m_TicketInfo As GAutomat.GTicketInfo

    Dim LastLang As Short

    Public Code As String

    Public Usage As Short

    Public PriceWithLT As Double
    Public TicketPrice As Double

    Public LinkTickets As New List(Of GLinkTicket)
    Public ILabel As String

    Public bValid As Boolean
    Public TempDisplayLabel As String

    Public Shared Sub LoadAll(ByVal Context As GAutomat.GDeclaration.EContext)
        Dim i As Integer
        Dim ticketinfo As GAutomat.GTicketInfo
        Dim STicket As GSTicket

        GGlobal.STicketsCurrent = New List(Of GSTicket)
        For i = 0 To GGlobal.CurrentPriceCategory.GetProductsCount - 1
            ticketinfo = GGlobal.CurrentPriceCategory.GetProduct(i)
            ' Nothing entries are skipped and tickets failing the sale check are dropped, so list
            ' positions need not match category positions.
            If ticketinfo Is Nothing Then Continue For
            STicket = New GSTicket()
            If STicket.LoadEx(Context, ticketinfo, True) Then
                GGlobal.STicketsCurrent.Add(STicket)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Context is not used; index is a position in the current price category, not in
    ''' STicketsCurrent.
    ''' </summary>
    Public Function GetTicketInfoByIndex(ByVal Context As GAutomat.GDeclaration.EContext, ByVal index As Integer) As GAutomat.GTicketInfo
        Return GGlobal.CurrentPriceCategory.GetProduct(index)
    End Function

    Public ReadOnly Property TicketInfo() As GAutomat.GTicketInfo
        Get
            Return m_TicketInfo
        End Get
    End Property

    Private Function LoadEx(ByVal context As GAutomat.GDeclaration.EContext, ByVal ticketinfo As GAutomat.GTicketInfo, ByVal CheckTicketOKForSale As Boolean) As Boolean
        m_Context = context
        m_TicketInfo = ticketinfo
        ' Code joins ticket code and usage number, e.g. "F11" with usage 2 gives "F112".
        Code = m_TicketInfo.TicketCode & CStr(m_TicketInfo.Usage)
        Usage = m_TicketInfo.Usage

        If CheckTicketOKForSale Then
            IsTicketOkForSale()
            If Not bValid Then Return False
        End If
        Return True
    End Function

    Public Function LoadlinkTicket() As Boolean
        ' A failure here or in the printing-format check shows the automat's last error and
        ' returns False before any linked product is loaded.
        If Not TicketInfo.GetPriceWithLinkTickets(GGlobal.ValidityDateForPrice, 1, PriceWithLT, TicketPrice) Then
            GoTo Error_exit
        End If

        If Not m_TicketInfo.CheckPrintingFormat Then
            GoTo Error_exit
        End If

        LoadLinkTickets()
        Return True

Error_exit:
        MsgBox("Le titre " & Code & " ne peut pas être vendu : " & GGlobal.Aut.GetLastError)
        Return False
    End Function


    Private Sub LoadLinkTickets()
        Dim i As Integer
        Dim LTI As GAutomat.GLinkTicketInfo()
        Dim LTicket As GLinkTicket

        ' Appends to LinkTickets without clearing it, so each call adds the additional products
        ' again.
        LTI = TicketInfo.GetAdditionalProducts()
        For i = 0 To LTI.Length - 1
            LTicket = New GLinkTicket(LTI(i))
            LinkTickets.Add(LTicket)
        Next

    End Sub

    Public Function GetILabel() As String
        ' A cached label is reused only for the same language and a non-empty label. ILabel starts
        ' as Nothing, which equals "" here, so the first call fetches.
        If CurrentLanguage = LastLang And ILabel <> "" Then
            Return ILabel
        End If
        LastLang = CurrentLanguage

        ILabel = TicketInfo.GetProductLabel(GGlobal.CurrentLanguage)
        Return ILabel
    End Function

    Public Sub IsTicketOkForSale()
        ' Validity is judged at the current time against GGlobal.CurrentValidityDate; LoadEx reads
        ' bValid right after this.
        bValid = TicketInfo.IsTicketOKForSale(Now, GGlobal.CurrentValidityDate)
    End Sub

End Class
