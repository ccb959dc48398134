' Runs a sale session as a state machine: DoCycle loops, showing one form per state and choosing
' the next state from that form's result, and returns only when the main menu yields Quit. Globals
' shared across states (CurrentContext, CurrentETicket, ETickets, NbTicketsSold) carry the chosen
' sale mode and the tickets gathered so far, and ResetCycle clears them each time the main menu is
' reached. A product goes through InitSaleTicket, ShowLinkTickets, quantity confirmation and
' ValidateSaleTicket before it joins ETickets. EndCycle then issues the tickets, updates the mag
' card before or after printing as configured, writes the transaction and, in dynamic pricing
' mode, creates an order.
Imports GAutomat
Imports GAutomat.GDeclaration
Imports System.Threading

Module Cycle
    Private Enum StateEnum
        MainMenu
        ShowTicket
        Reload
        Reservation
        Monetic
        Photo
        AskMoreProducts
        EndCycle
        Quit
        Misc
    End Enum

    ''' <summary>
    ''' When a form returns a value that no Case handles, state is left unchanged and the same form
    ''' is shown again on the next pass.
    ''' </summary>
    Public Sub DoCycle()
        Dim state As StateEnum = StateEnum.MainMenu

        While (True)
            Select Case state
                Case StateEnum.MainMenu
                    ' Every arrival here drops the tickets, the sold count and the sale operations
                    ' of the previous cycle, whether it ended or was cancelled.
                    ResetCycle()
                    Select Case frmMainMenu.ShowMainMenu
                        Case frmMainMenu.MainMenuAction.Misc
                            state = StateEnum.Misc
                        Case frmMainMenu.MainMenuAction.CB
                            ' Sale is the only context in which AskMoreProducts offers to add
                            ' another ticket to the same cycle.
                            CurrentContext = GDeclaration.EContext.Sale
                            state = StateEnum.ShowTicket
                        Case frmMainMenu.MainMenuAction.Monetic
                            CurrentContext = GDeclaration.EContext.Monetic
                            state = StateEnum.Monetic
                        Case frmMainMenu.MainMenuAction.Reload
                            state = StateEnum.Reload
                        Case frmMainMenu.MainMenuAction.Reservation
                            state = StateEnum.Reservation
                        Case frmMainMenu.MainMenuAction.Quit
                            state = StateEnum.Quit
                    End Select
                Case StateEnum.Misc
                    frmMisc.ShowMisc()
                    state = StateEnum.MainMenu
                Case StateEnum.Monetic
                    Select Case frmMagCard.ShowMonetic()
                        Case frmMagCard.MoneticAction.OK
                            state = StateEnum.ShowTicket
                        Case frmMagCard.MoneticAction.Cancel
                            state = StateEnum.MainMenu
                    End Select
                Case StateEnum.Reload
                    ' Any result other than Cancel leads to ticket selection, and the context set
                    ' below decides which product list GSTicket.LoadAll loads; a result outside
                    ' the three listed keeps the previous context.
                    Dim t As frmReload.ReloadAction = frmReload.ShowReload
                    If t = frmReload.ReloadAction.Cancel Then
                        state = StateEnum.MainMenu
                    Else
                        state = StateEnum.ShowTicket
                        Select Case t
                            Case frmReload.ReloadAction.Extension
                                CurrentContext = GDeclaration.EContext.Extension
                            Case frmReload.ReloadAction.PayLater
                                CurrentContext = GDeclaration.EContext.PayLater
                            Case frmReload.ReloadAction.Reload
                                CurrentContext = GDeclaration.EContext.Reload
                        End Select
                    End If
                Case StateEnum.Reservation
                    Dim t As frmReservation.ReservationAction = frmReservation.ShowReservation
                    If t = frmReservation.ReservationAction.Cancel Then
                        state = StateEnum.MainMenu
                    Else
                        ' Reservation skips ticket selection: each sale operation already held by
                        ' Aut is wrapped in a GETicket and counted as one ticket, then the cycle
                        ' ends.
                        CurrentContext = GDeclaration.EContext.Reservation
                        state = StateEnum.EndCycle

                        For Each si As GSaleInfo In Aut.GetSaleOperations
                            ETickets.Add(New GETicket(si))
                            NbTicketsSold += 1
                        Next
                    End If
                Case StateEnum.ShowTicket
                    ' Nothing means the customer backed out, so the cycle goes back to the main
                    ' menu.
                    CurrentPriceCategory = frmPriceCategory.SelectPriceCategory
                    If (CurrentPriceCategory Is Nothing) Then
                        state = StateEnum.MainMenu
                    Else
                        GSTicket.LoadAll(CurrentContext)
                        Dim st As GSTicket = frmProductList.SelectTicket

                        If st Is Nothing Then
                            state = StateEnum.MainMenu
                        ElseIf Not InitSaleTicket(st) Then
                            state = StateEnum.MainMenu
                        Else
                            ' In dynamic pricing reloads the data carrier is checked before
                            ' anything is shown; Exit Select leaves the state Select, so the loop
                            ' resumes at the main menu.
                            If Cfg.DynamicPricingMode And CurrentContext = GDeclaration.EContext.Reload Then
                                Dim DTAerror As DTAValidateDataCarrierStatus = CurrentKCView.DTAValidateDataCarrier(st.TicketInfo)
                                If DTAerror <> DTAValidateDataCarrierStatus.OK Then
                                    MsgBox("Ticket cannot be sold because ValidateDataCarrier failed: " & DTAerror.ToString & " - " & Aut.GetLastError)
                                    state = StateEnum.MainMenu
                                    Exit Select
                                End If
                            End If
                            Dim nb As Integer
                            ' Runs before the dialog so that accepted optional link tickets are
                            ' already in PriceWithLT and LinkTickets when frmConfirmTicket builds
                            ' its text.
                            ShowLinkTickets()
                            nb = frmConfirmTicket.ShowConfirmTicket
                            ' Negative means cancel, zero means pick another product while keeping
                            ' earlier tickets, and a positive value is the quantity.
                            If nb < 0 Then
                                state = StateEnum.MainMenu
                            ElseIf nb = 0 Then
                                state = StateEnum.ShowTicket
                            Else
                                CurrentETicket.QtyAsked = nb

                                If Cfg.DynamicPricingMode Then


                                    ' A failed price update is only reported; the sale goes on
                                    ' with the price already held.
                                    If Not CurrentETicket.UpdateDynamicPrice() Then
                                        MsgBox("Error UpdateDynamicPrice: " & Aut.GetLastError)
                                    End If
                                End If


                                ' Photo tickets on an SB card need a photo before they can be
                                ' validated.
                                If bSBCard And CurrentETicket.TInf.IsWithPhoto Then
                                    state = StateEnum.Photo
                                Else
                                    ' The result of ValidateSaleTicket is not checked; the cycle
                                    ' moves on either way.
                                    ValidateSaleTicket()
                                    state = StateEnum.AskMoreProducts
                                End If
                            End If
                        End If
                    End If
                Case StateEnum.Photo
                    Dim photoFileName As String = frmPhoto.ChoosePhoto()
                    If String.IsNullOrEmpty(photoFileName) Then
                        ' No photo chosen sends the customer back to selection; the unvalidated
                        ' CurrentETicket is replaced by the next choice.
                        state = StateEnum.ShowTicket
                    Else
                        CurrentETicket.SetPhoto(photoFileName)
                        ValidateSaleTicket()
                        state = StateEnum.AskMoreProducts
                    End If

                Case StateEnum.AskMoreProducts
                    ' Cancel here discards the whole cycle via the main menu reset; No ends it
                    ' with the tickets validated so far.
                    If CurrentContext = GDeclaration.EContext.Sale Then
                        Dim resp As MsgBoxResult = MsgBox("Titre supplémentaire ?", MsgBoxStyle.YesNoCancel)

                        If resp = MsgBoxResult.Cancel Then
                            state = StateEnum.MainMenu
                        ElseIf resp = MsgBoxResult.Yes Then
                            state = StateEnum.ShowTicket
                        Else

                            state = StateEnum.EndCycle
                        End If
                    Else
                        state = StateEnum.EndCycle
                    End If


                Case StateEnum.EndCycle
                    state = StateEnum.MainMenu

                    ' EndCycle runs only if something was counted as sold, and its result is
                    ' ignored because the loop returns to the main menu in every case.
                    If NbTicketsSold > 0 Then
                        EndCycle()
                    End If


                Case StateEnum.Quit
                    Return
            End Select
        End While

    End Sub
    ''' <summary>
    ''' Rebuilds CurrentETicket.LinkTickets: mandatory link tickets are kept as is, each optional
    ''' one is asked about and kept only on Yes, and an accepted one adds UnitPriceWithCaution times
    ''' LinkQuantity to PriceWithLT, e.g. 2 at 5.00 adds 10.00.
    ''' </summary>
    Private Sub ShowLinkTickets()
        Dim lstolds = CurrentETicket.LinkTickets
        ' The old list is held in lstolds and iterated, so adding to the fresh list does not
        ' disturb the loop.
        CurrentETicket.LinkTickets = New List(Of GLinkTicket)

        For Each lt As GLinkTicket In lstolds
            CurrentLT = lt
            With CurrentLT
                If .LinkOptional Then
                    CurrentLT.FindILabel()
                    ' The caption shows the running PriceWithLT, so each prompt includes the link
                    ' tickets accepted before it.
                    Dim caption As String = CurrentETicket.ILabel & " : " & Aut.FormatCurr(CDec(CurrentETicket.PriceWithLT))
                    Dim msg As String = "Confirm Link Ticket " & IIf(lt.LinkQuantity > 1, Str(lt.LinkQuantity) & " ", "") & " (" & lt.Code & lt.Usage & ") " & lt.Label
                    If MsgBox(msg, MsgBoxStyle.YesNo, caption) = MsgBoxResult.Yes Then
                        CurrentETicket.PriceWithLT += .UnitPriceWithCaution * .LinkQuantity
                        CurrentETicket.LinkTickets.Add(CurrentLT)
                        CurrentETicket.ValidateLinkTicket(CurrentLT)
                    End If
                Else
                    CurrentETicket.LinkTickets.Add(CurrentLT)
                End If

            End With
        Next lt
    End Sub

    ''' <summary>
    ''' Returns False silently when link tickets cannot be loaded, and with a message when
    ''' PrepareSale fails; CurrentETicket is replaced even if PrepareSale then fails.
    ''' </summary>
    Public Function InitSaleTicket(ByVal st As GSTicket) As Boolean
        If Not st.LoadlinkTicket() Then
            Return False
        End If

        CurrentETicket = New GETicket(st)

        If Not CurrentETicket.PrepareSale() Then
            MsgBox("Erreur PrepareSale: " & Aut.GetLastError)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Adds the asked quantity to the sold count, e.g. QtyAsked 3 adds 3, and stores the ticket;
    ''' when ValidateSale fails nothing is counted or stored.
    ''' </summary>
    Public Function ValidateSaleTicket() As Boolean
        If Not CurrentETicket.ValidateSale() Then
            Return False
        End If

        NbTicketsSold += CurrentETicket.QtyAsked
        ETickets.Add(CurrentETicket)

        Return True
    End Function

    ''' <summary>
    ''' Called on each arrival at the main menu so a new cycle starts with no tickets and no sale
    ''' operations.
    ''' </summary>
    Public Sub ResetCycle()
        ETickets = New Microsoft.VisualBasic.Collection
        NbTicketsSold = 0
        Aut.ResetSaleOperations()
    End Sub

    ''' <summary>
    ''' Returns False as soon as a step before the transaction write or order creation fails;
    ''' otherwise it shows the receipt and returns the print result.
    ''' </summary>
    Public Function EndCycle() As Boolean
        Dim nbProducts As Short
        Dim TotalCash As Decimal, TotalCustomer As Decimal
        Dim ReceiptData As String
        Dim printOK As Boolean

        ' Test si vente terminee
        ' lecture resultat vente et calcul total
        If Aut.GetSaleOperations.Length = 0 Then
            MsgBox("No sale operations!")
            Return False
        End If

        ' Totals are read once before printing for the summary box and read again after printing,
        ' since not every product may have been issued.
        Aut.GetInfoTransaction(True, nbProducts, TotalCash, TotalCustomer)

        ' Ecran Resultats
        MsgBox("Informations sur les titres vendus" & vbCrLf _
               & "nombre de titres    : " & nbProducts & vbCrLf _
               & "Montant au comptant : " & TotalCash & vbCrLf _
               & "Montant à terme     : " & TotalCustomer)

        ' Exactly one of the two UpdateMagCard calls runs, before or after CheckPrint depending on
        ' bWriteMoneticBeforePrint.
        If Config.bWriteMoneticBeforePrint Then
            MagCard.UpdateMagCard(True)
        End If

        ' Vente OK : Appel "Start Issuing"
        printOK = CheckPrint()

        If Not Config.bWriteMoneticBeforePrint Then
            MagCard.UpdateMagCard(False)
        End If

        ' il est possible de ne pas tout vendre
        Aut.GetInfoTransaction(False, nbProducts, TotalCash, TotalCustomer)

        ' Nothing issued means no receipt and no transaction write.
        If nbProducts = 0 Then
            MsgBox("No product printed!")
            Return False
        End If

        ReceiptData = Receipt.PrepareReceipt()

        ' Ecriture des donnees sur la CB
        Dim DataOut As String = "Test recu CB CashAmount=" & TotalCash & " CustomerAmount=" & TotalCustomer
        Dim nTransactionCode As Integer
        ' The transaction code returned here is the one CreateOrder passes on.
        If Not Aut.WriteTransactionEx(GDeclaration.EWriteTransactionMode.InsertAtBeginning, DataOut, "", nTransactionCode) Then
            MsgBox("Error WriteTransactionEx " & Aut.GetLastError)
            Return False
        End If
        ' The fiscal receipt call's result is not checked.
        Aut.FiscalDeviceWriteReceipt(Aut.GetFiscalDeviceFromG7Config, False)

        ' Reservations are not sent to CreateOrder.
        If Cfg.DynamicPricingMode And CurrentContext <> GDeclaration.EContext.Reservation Then
            If Not CreateOrder(nTransactionCode) Then
                Return False
            End If
        End If


        ' imprimer ticket recapitulatif (suite a la transaction cb)
        frmReceipt.ShowReceipt(ReceiptData)

        ' A print error found by CheckPrint does not stop the transaction write; it only makes
        ' this function return False.
        Return printOK
    End Function

    ''' <summary>
    ''' Tries once, then after a 5 second pause retries only if CheckOnlineServer is True; when
    ''' offline msg stays empty and only the timeout text is shown.
    ''' </summary>
    Private Function CreateOrder(ByVal transactionCode As Integer) As Boolean
        If Aut.CreateOrder(transactionCode) Then
            Return True ' OK
        End If

        Dim msg As String = ""
        Thread.Sleep(5000)

        If Aut.CheckOnlineServer Then
            If Aut.CreateOrder(transactionCode) Then
                Return True
            Else
                msg = Aut.GetLastError
            End If
        End If

        MsgBox("CreateOrder problem (timeout) " & msg)
        Return False ' product will be free
    End Function


    ''' <summary>
    ''' StartIssuing is called per ticket; DONE returns True at once without issuing later tickets,
    ''' otherwise UpdateIssuing is polled without pause or limit until ERROR or COMPLETED, and ERROR
    ''' shows the details and returns False. An empty ETickets returns True.
    ''' </summary>
    Private Function CheckPrint() As Boolean
        Dim ret As EStatePrintTicket

        For Each t As GETicket In ETickets
            ret = t.SaleInfo.StartIssuing()

            If ret = EStatePrintTicket.DONE Then
                Return True
            End If

            ' Attente fin impression
            While ret <> EStatePrintTicket.ERROR And ret <> EStatePrintTicket.COMPLETED
                ret = t.SaleInfo.UpdateIssuing()
            End While

            If ret = EStatePrintTicket.ERROR Then
                ' The message joins the error code, the serial number when present, each blocked
                ' serial number on its own line, and Aut's last error.
                Dim msg As String = "Print Error : " & "Code=" & t.SaleInfo.GetPrintErrorDetail.ErrorCode
                With t.SaleInfo.GetPrintErrorDetail
                    If .SerialNumber <> "" Then
                        msg &= "SerialNumber=" & t.SaleInfo.GetPrintErrorDetail.SerialNumber
                    End If

                    If .BlockedSerialNumbers IsNot Nothing AndAlso .BlockedSerialNumbers.Length > 0 Then
                        msg &= vbCrLf & "Blocked SerialNumber:"
                        For Each sn As String In .BlockedSerialNumbers
                            msg &= vbCrLf & vbTab & sn
                        Next sn
                    End If
                    msg &= vbCrLf & Aut.GetLastError()
                End With
                MsgBox(msg)
                Return False
            End If

        Next

        Return True
    End Function
End Module
