''' <summary>
''' A key card as read (or a barcode ticket looked up): its read status, permissions, pay-later
''' balance and monetic data. The card's text is one "key=value" a line: DataCarrierId, Privilege,
''' Blocked, Monetic (id;balance;expiry), PayLater (balance), Permission (code;usage;label;end;last use).
''' </summary>
Public Class KCView
    ''' <summary>
    ''' The constructor fills this with the read status, the antenna flag, the DataCarrierId and the
    ''' privilege flag.
    ''' </summary>
    Public ReadStatus As New CheckKCView
    ''' <summary>
    ''' Set by the constructor to the name of a failed read status, else "Blocked", else "Barcode",
    ''' else "OK", in that order.
    ''' </summary>
    Public ReloadStatus As String = ""
    Public CanReload As Boolean
    ''' <summary>
    ''' True only when there is at least one permission and every permission ended before today; no
    ''' permissions gives False.
    ''' </summary>
    Public IsNonLongerValid As Boolean
    Public PaylaterStatus As PayLaterStatusEnum
    ''' <summary>
    ''' A negative value is a debit; Apply adds each pay-later sale's unit price to it.
    ''' </summary>
    Public PayLaterCurrentCredit As Decimal
    ''' <summary>
    ''' Set only in Debit, as the amount owed made positive: a credit of -12.50 gives 12.50.
    ''' </summary>
    Public PayLaterCreditToBeReloaded As Decimal
    Public Permissions As GPermission() = {}
    ''' <summary>
    ''' Read from the card, then replaced by the DTA's answer in DTAValidateDataCarrier.
    ''' </summary>
    Friend Blocked As Boolean
    Friend Monetic As String = ""
    ''' <summary>
    ''' The permission picked for extension; while it is Nothing there are no extension price
    ''' categories and Apply does not extend.
    ''' </summary>
    Friend ToBeExtended As GPermission
    Friend IsBarcode As Boolean
    ''' <summary>
    ''' Makes ToData write a PayLater line; set by a PayLater line on the card or by a pay-later
    ''' sale.
    ''' </summary>
    Private HasPayLater As Boolean
    Private ReadOnly Aut As GGAutomat

    Friend Sub New(ByVal Aut As GGAutomat, ByVal Status As CheckKCStatus, ByVal Data As String, ByVal IsBarcode As Boolean)
        Me.Aut = Aut : Me.IsBarcode = IsBarcode
        ReadStatus.Status = Status
        ' A barcode never counts as read on the external antenna; a card does only when the
        ' KeyCard reports one.
        ReadStatus.IsExternalAntenna = Not IsBarcode AndAlso Aut.KeyCard IsNot Nothing AndAlso Aut.KeyCard.ExternalAntenna
        Dim perms As New List(Of GPermission)
        ' Nothing is read as empty text, lines may end in CRLF or LF, and blank lines are dropped.
        For Each line As String In If(Data, "").Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' The key is the text before the first "=" and the value all text after it, so values
            ' may hold "="; a line without "=" is its own key and value.
            Dim k As String = line.Split("="c)(0).Trim, v As String = Mid(line, InStr(line, "=") + 1).Trim
            Select Case k
                Case "DataCarrierId" : ReadStatus.DataCarrierId = v
                Case "Privilege" : ReadStatus.IsPrivilegeCard = (v = "1")
                Case "Blocked" : Blocked = (v = "1")
                Case "Monetic" : Monetic = v
                ' Val reads a leading number with "." as the decimal mark, whatever the culture,
                ' and gives 0 for text it cannot read.
                Case "PayLater" : HasPayLater = True : PayLaterCurrentCredit = CDec(Val(v))
                Case "Permission"
                    ' The four added ";" ensure f has at least five fields, so
                    ' "A;1;Day;2024-01-31" gets an empty last-use field and counts as not used.
                    Dim f As String() = (v & ";;;;").Split(";"c)
                    Dim p As New GPermission With {.View = Me, .TicketCode = f(0), .TicketUsage = CShort(Val(f(1))), .TicketLabel = f(2), .EndValidity = CDate(f(3)), .IsAlreadyUsed = f(4) <> ""}
                    If p.IsAlreadyUsed Then p.LastUseDate = CDate(f(4))
                    ' Only a card's permission, and only one still valid today or later, may be
                    ' extended.
                    p.bExtensionOK = Not IsBarcode AndAlso p.EndValidity >= Date.Today
                    perms.Add(p)
            End Select
        Next
        Permissions = perms.ToArray()
        IsNonLongerValid = Permissions.Length > 0 AndAlso Permissions.All(Function(p) p.EndValidity < Date.Today)
        ' Without a PayLater line the status stays None; a credit of exactly 0 counts as Credit.
        If HasPayLater Then PaylaterStatus = If(PayLaterCurrentCredit < 0, PayLaterStatusEnum.Debit, PayLaterStatusEnum.Credit)
        If PaylaterStatus = PayLaterStatusEnum.Debit Then PayLaterCreditToBeReloaded = -PayLaterCurrentCredit
        ' Reload needs a good read of a card, not a barcode, that the card itself does not mark
        ' blocked.
        CanReload = Status = CheckKCStatus.OK AndAlso Not Blocked AndAlso Not IsBarcode
        ReloadStatus = If(Status <> CheckKCStatus.OK, Status.ToString, If(Blocked, "Blocked", If(IsBarcode, "Barcode", "OK")))
    End Sub

    Public ReadOnly Property NumberOfExtendablePermissions() As Integer
        Get
            ' Counts the permissions that the constructor or a reload marked as extendable.
            Return Permissions.Count(Function(p) p.bExtensionOK)
        End Get
    End Property

    ''' <summary>The carrier was read, is not blocked on the card and the DTA (DALTALIN, the access control set) validates it.</summary>
    Public Function DTAValidateDataCarrier() As GDeclaration.DTAValidateDataCarrierStatus
        ' Every other check needs a successfully read carrier.
        If ReadStatus.Status <> CheckKCStatus.OK Then Aut.SetError("No data carrier read") : Return GDeclaration.DTAValidateDataCarrierStatus.NoDataCarrier
        ' Only a DTA access control is asked; with any other, the card's own Blocked flag alone
        ' decides.
        Dim dta As DALTALIN.GAccessControlDTA = TryCast(GSDControl.GAccessControl.CurrentAccessControl, DALTALIN.GAccessControlDTA)
        If dta IsNot Nothing AndAlso Not IsBarcode AndAlso Not Blocked Then
            Dim r As DALTALIN.SalesService.IdentificationValidationEnum
            Dim v As GSDControl.ValidationView = dta.ValidateDataCarrier(Aut.Cfg.CompanyCode, New GSDControl.DataCarrierIdView(ReadStatus.DataCarrierId), r)
            If Not v.Value Then Aut.SetError("ValidateDataCarrier: " & v.Message) : Return GDeclaration.DTAValidateDataCarrierStatus.NotValidated
            ' The DTA's answer replaces the card's flag, so a card marked blocked can be cleared
            ' and an unblocked one blocked.
            Blocked = r = DALTALIN.SalesService.IdentificationValidationEnum.IdentificationBlocked
        End If
        If Blocked Then Aut.SetError("Data carrier " & ReadStatus.DataCarrierId & " is blocked") : Return GDeclaration.DTAValidateDataCarrierStatus.DataCarrierBlocked
        Return GDeclaration.DTAValidateDataCarrierStatus.OK
    End Function

    Public Function DTAValidateDataCarrier(ByVal Ticket As GTicketInfo) As GDeclaration.DTAValidateDataCarrierStatus
        Dim s As GDeclaration.DTAValidateDataCarrierStatus = DTAValidateDataCarrier()
        ' The ticket is checked only once the carrier passed; any earlier failure status is
        ' returned as it is.
        If s = GDeclaration.DTAValidateDataCarrierStatus.OK AndAlso Not Ticket.IsTicketOKForSale(Date.Now, Date.Today) Then Return GDeclaration.DTAValidateDataCarrierStatus.TicketNotSellable
        Return s
    End Function

    ''' <summary>The price categories that sell the ticket of the permission chosen for extension.</summary>
    Public Function GetExtensionPriceCategories() As GPriceCategory()
        If ToBeExtended Is Nothing Then Return {}
        Dim l As New List(Of GPriceCategory)
        For Each pc As GPriceCategory In Aut.GetPriceCategoriesFromContext(GDeclaration.EContext.Extension)
            ' Each category from the extension context is narrowed to the ticket being extended,
            ' and kept only if it still sells a product.
            pc.OnlyTicketCode = ToBeExtended.TicketCode
            If pc.GetProductsCount > 0 Then l.Add(pc)
        Next
        Return l.ToArray()
    End Function

    ''' <summary>The pay-later price group, its tickets priced at the credit to reload.</summary>
    Public Function GetPayLaterPriceCategory() As GPriceCategory
        ' Nothing when no category has the configured pay-later code; otherwise its price is the
        ' amount owed, 0 when not in debit.
        Dim pc As GPriceCategory = Aut.GetPriceCategoriesFromContext(GDeclaration.EContext.PayLater).FirstOrDefault(Function(c) c.Code = Aut.Cfg.PayLaterPriceGroup)
        If pc IsNot Nothing Then pc.FixedPrice = PayLaterCreditToBeReloaded
        Return pc
    End Function

    ''' <summary>Puts an issued reload, extension or pay later on the card.</summary>
    Friend Sub Apply(ByVal si As GSaleInfo, ByVal Ope As GSaleOpe)
        Select Case si.Context
            Case GDeclaration.EContext.Reload
                ' The new permission ends ValidityDate plus max(1, usage) minus 1 days: usage 3
                ' from the 10th ends the 12th, usage 0 or 1 ends the same day.
                Permissions = Permissions.Concat({New GPermission With {.View = Me, .TicketCode = Ope.ProductCode, .TicketUsage = Ope.ProductUsage, .TicketLabel = Ope.ProductLabel, .EndValidity = si.ValidityDate.AddDays(Math.Max(1, CInt(Ope.ProductUsage)) - 1), .bExtensionOK = True}}).ToArray()
            Case GDeclaration.EContext.Extension
                ' An extension adds its usage in days to the permission's current end.
                If ToBeExtended IsNot Nothing Then ToBeExtended.EndValidity = ToBeExtended.EndValidity.AddDays(Ope.ProductUsage)
            Case GDeclaration.EContext.PayLater
                PayLaterCurrentCredit += Ope.ProductUnitPrice
            Case Else
                ' Any other context changes nothing and writes nothing to the card.
                Return
        End Select
        HasPayLater = HasPayLater OrElse si.Context = GDeclaration.EContext.PayLater
        ' The whole card text is rewritten; a barcode ticket has nothing to write to.
        If Not IsBarcode Then Aut.KeyCard.WriteCard(ToData())
    End Sub

    ''' <summary>
    ''' Writes the same key=value lines the constructor reads, with yyyy-MM-dd dates and an
    ''' invariant-culture credit that Val reads back.
    ''' </summary>
    Friend Function ToData() As String
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("DataCarrierId=" & ReadStatus.DataCarrierId)
        sb.AppendLine("Privilege=" & If(ReadStatus.IsPrivilegeCard, "1", "0"))
        sb.AppendLine("Blocked=" & If(Blocked, "1", "0"))
        If Monetic <> "" Then sb.AppendLine("Monetic=" & Monetic)
        If HasPayLater Then sb.AppendLine("PayLater=" & PayLaterCurrentCredit.ToString(Globalization.CultureInfo.InvariantCulture))
        For Each p As GPermission In Permissions
            sb.AppendLine("Permission=" & String.Join(";", p.TicketCode, p.TicketUsage, p.TicketLabel, p.EndValidity.ToString("yyyy-MM-dd"), If(p.IsAlreadyUsed, p.LastUseDate.ToString("yyyy-MM-dd"), "")))
        Next
        Return sb.ToString()
    End Function
End Class
