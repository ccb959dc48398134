' Copies each listed cash state from GSaleGSLGlobal_definst.GSL into accounting records, one state
' at a time, and reports how many were handled. For each state it loads it into GSL.SCashState,
' locks the sale database, begins transactions on GGlobal.MDB, GSL and GGC, and adds a GCashState
' copy. It then walks the state's operations in two passes and copies its stock, credit, paper and
' recycled keycard rows, ending all three transactions with one shared success flag. Cancel
' operations are inserted after that, the database is unlocked, and the signature is checked
' before the counters grow. The current GSL.SCashState and the reused record objects carry state
' between these steps, so their order matters.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports GBasic
Imports GData
Imports GDCBlock
Imports GDevice
Imports GSale
Imports GGCLient
Partial Public Class GMAccount

    ''' <summary>
    ''' Returns True when every state it reached was copied; the first failure stops the whole run.
    ''' The five ByRef counters are reset here and only grow for states that were locked and fully
    ''' processed. AutomaticMoreInfoCancel is passed on to InsertSaleCancel and also decides whether
    ''' UpdateSaleCancel runs at the end.
    ''' </summary>
    Public Function LoadSCashStates(ByRef SCashStates As GSale.GCollectionGSCashState, ByVal AutomaticMoreInfoCancel As Boolean, ByRef NbCashState As Integer, ByRef NbCertified As Integer, ByRef NbSaleOp As Integer, ByRef NbPaymentOp As Integer, ByRef NbOrderOp As Integer) As Boolean
        ' These record objects are created once and refilled for each state and operation, so
        ' every field a later AddNew needs must be reassigned before each insert.
        Dim GCashState As New GCashState
        Dim SOp As New GSale.GSOperation
        Dim SToken As New GSale.GSSaleMoreInfo
        Dim GsmRemarks As New GSale.GSPaymentMoreInfo
        Dim SSaleSupport As New GSale.GSSaleSupport
        Dim SStock As New GSale.GSStock
        Dim GStock As New GStock
        Dim GPaperManagement As New GPaperManagement
        Dim SPaperManagement As New GSale.GSPaperManagement
        Dim GCreditTemposki As New GCreditTemposki
        Dim GPaymentOperation As New GPaymentOperation
        Dim GSaleOperation As New GSaleOperation
        Dim GOrderOperation As New GOrderOperation
        Dim GTransactionOperation As New GTransactionOperation
        Dim GClientSaleOperation As New GClientSaleOperation
        Dim GClientPaymentOperation As New GClientPaymentOperation
        Dim SError As New GSale.GSError
        Dim SCancelOp As New GSale.GSOperation
        Dim ReturnValue As Boolean, ReadSaleMoreInfo As Boolean, ReadSupport As Boolean, ReadSaleSupport As Boolean
        Dim NbSaleOperation As Integer
        Dim NbOrderOperation As Integer
        Dim NbPaymentOperation As Integer
        Dim IsReadCancelOp As Boolean
        Dim SRecycled As New GSale.GSRecycledKeycard
        Dim Recycled As New GRecycledKeycard
        Dim CloseOk As Boolean
        Dim SCompany As New GData.GCompany
        ' Stays Nothing until a state passes its header insert; the signature check at the end
        ' skips states where it is still Nothing.
        Dim Sign As GSale.SignCashState = Nothing

        Dim SCRMClientManagementAllowed As Boolean
        ' The company, and with it the permission flag, is read only from the first state
        ' (Item(1), one-based). Every state in the collection is treated under that company's
        ' rights, and an empty collection leaves the flag False.
        If SCashStates.Count > 0 Then
            ReturnValue = GDataGDGlobal_definst.GD.FindCompany(SCashStates.Item(1).CompanyCode, SCompany)
            SCRMClientManagementAllowed = SCompany.Allow("SCRMClientManagement")
        End If

        'Compter les états signés valides
        NbCertified = 0
        ' With an empty collection the loop never runs, so these stay at 0 and IsReadCancelOp
        ' stays True. The final check then keeps ReturnValue True.
        NbCashState = 0
        NbSaleOp = 0
        NbPaymentOp = 0
        NbOrderOp = 0
        ReturnValue = True
        ' Starts True, so the end-of-method check can only fail the run if a lock attempt in the
        ' loop actually returned False.
        IsReadCancelOp = True
        ' Each state is handled in its own lock and transaction scope. A failure ends the loop,
        ' but states already processed are not revisited.
        For Each SCashState As GSale.GSCashState In SCashStates
            ' CloseOk defaults to True, so a state counts as certified unless the French fiscal
            ' signature check runs and fails.
            CloseOk = True
            NbSaleOperation = 0
            NbOrderOperation = 0
            NbPaymentOperation = 0
            ' Loads the state into GSL.SCashState, which is the cursor that every later
            ' FindFirst/FindNext and the final Update act on.
            ReturnValue = GSaleGSLGlobal_definst.GSL.GetSCashState(SCashState.CompanyCode, SCashState.AccountingDate, SCashState.UserCode, SCashState.CashDeskModelCode, SCashState.CashDeskCode, SCashState.PositionNumber)
            If ReturnValue Then
                ' A lock that returns False skips the whole transfer for this state without
                ' setting ReturnValue False. The loop then moves on to the next state and this one
                ' is not counted.
                IsReadCancelOp = GSaleGSLGlobal_definst.GSL.LockDatabase
            End If
            If ReturnValue And IsReadCancelOp Then
                ' All three BeginTransaction calls run even if an earlier one fails, because each
                ' result is combined after the call. All three are always ended together further
                ' down.
                ReturnValue = GGlobal.MDB.BeginTransaction
                ReturnValue = GSaleGSLGlobal_definst.GSL.BeginTransaction And ReturnValue
                ReturnValue = GGCLientGGCGlobal_definst.GGC.BeginTransaction And ReturnValue
                If ReturnValue = True Then
                    GCashState.CompanyCode.Value = GSaleGSLGlobal_definst.GSL.SCashState.CompanyCode.Value
                    GCashState.InternalRef.Value = GSaleGSLGlobal_definst.GSL.SCashState.InternalRef.Value
                    GCashState.UserCode.Value = GSaleGSLGlobal_definst.GSL.SCashState.UserCode.Value
                    GCashState.PositionNumber = GSaleGSLGlobal_definst.GSL.SCashState.PositionNumber
                    GCashState.CashDeskModelCode.Value = GSaleGSLGlobal_definst.GSL.SCashState.CashDeskModelCode.Value
                    GCashState.CashDeskCode.Value = GSaleGSLGlobal_definst.GSL.SCashState.CashDeskCode.Value
                    GCashState.NumFirstTicket = GSaleGSLGlobal_definst.GSL.SCashState.NumFirstTicket
                    GCashState.NumLastTicket = GSaleGSLGlobal_definst.GSL.SCashState.NumLastTicket
                    GCashState.CreationDate.Value = GSaleGSLGlobal_definst.GSL.SCashState.CreationDate.Value
                    GCashState.AccountingDate.Value = GSaleGSLGlobal_definst.GSL.SCashState.AccountingDate.Value
                    GCashState.StartCash.Value = GSaleGSLGlobal_definst.GSL.SCashState.StartCash.Value
                    GCashState.StartCashCurrency.Value = GSaleGSLGlobal_definst.GSL.SCashState.StartCashCurrency.Value
                    GCashState.StartCashRemark.Value = GSaleGSLGlobal_definst.GSL.SCashState.StartCashRemark.Value

                    'ticket 204035: marker CashState close
                    GCashState.Status = GSaleGSLGlobal_definst.GSL.SCashState.Status Or GSale.GDeclaration.ECashStateStatus.SCS_Traitment_SCRM
                    GCashState.FirstAdjustTransaction = GSaleGSLGlobal_definst.GSL.SCashState.FirstAdjustTransaction
                    GCashState.Signature.Value = GSaleGSLGlobal_definst.GSL.SCashState.Signature
                    GSaleGSLGlobal_definst.GSL.SCashState.Status = GSaleGSLGlobal_definst.GSL.SCashState.Status Or GSale.GDeclaration.ECashStateStatus.SCS_Traitment_SCRM

                    ' AddNew(False) is assumed to fill GCashState.InternalRef, which the stock,
                    ' paper and keycard rows below use as their parent key.
                    ReturnValue = GCashState.AddNew(False)

                    ' Sign collects signed operation amounts for this state. It is compared with
                    ' the stored signature only after the transactions end.
                    Sign = New SignCashState(GCashState.InternalRef.Value)

                    If ReturnValue Then
                        ' First pass: operations reached with FindFirstSOperationWithTransaction.
                        ' The second pass below handles presale deletions and order validations,
                        ' which need links to earlier operations.
                        ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstSOperationWithTransaction(SOp)
                        Do While ReadSupport
                            ' Only the four listed operation types feed the signature, and only
                            ' under the French fiscal rule. Cancel types get coefficient -1: a
                            ' cancel of quantity 2 for 10.00 adds (-2, -10.00, taxRate), while a
                            ' normal one adds (2, 10.00, taxRate).
                            If GDataGDGlobal_definst.GD.GDConfig.FrenchFiscalRule Then
                                Select Case SOp.OperationType
                                    Case GSale.GDeclaration.EOperation.CreditProduct, GSale.GDeclaration.EOperation.BadgeCreation, GSale.GDeclaration.EOperation.DeletePresaleWithRefill, GSale.GDeclaration.EOperation.DeletePresaleWithCredit
                                    Dim CancelCoef As Integer = CInt(IIf(GSaleGSLGlobal_definst.GSL.IsCancelOperation(SOp.OperationType), -1, 1))
                                    Sign.AddOperation(CancelCoef * SOp.Quantity, CancelCoef * SOp.Amount.Value, SOp.TaxRate.Value)
                                End Select
                            End If
                            Select Case SOp.OperationType
                                ' Account credit operations become transaction records with no
                                ' more-info rows, and they are not counted in any of the three
                                ' totals.
                                Case GSale.GDeclaration.EOperation.AccountCreditBoucket
                                    InitAccoutingOperation(SOp, GTransactionOperation)
                                    ReturnValue = GTransactionOperation.AddNew(False)
                                Case GSale.GDeclaration.EOperation.CreditProduct, GSale.GDeclaration.EOperation.BadgeCreation
                                    NbSaleOperation = NbSaleOperation + 1
                                    InitAccoutingOperation(SOp, GSaleOperation)
                                    ReturnValue = GSaleOperation.AddNew(False)
                                    If (ReturnValue) Then
                                        ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                        Do While ReadSaleMoreInfo
                                            ' Only more-info rows flagged Store with non-empty
                                            ' Info are copied. A duplicate key or foreign key
                                            ' error on the link is treated as success, so the loop
                                            ' keeps going.
                                            If ((SToken.Store.Value) And (SToken.Info.Value <> "")) Then
                                                ReturnValue = GSaleOperation.LinkSaleMoreInfo(GSaleOperation.TicketCompanyCode, SToken.Code, SToken.InternalRef, SToken.Info, SToken.Quantity, SToken.NumOrder, False)
                                                If (ReturnValue = False) AndAlso ((GBasicGBGlobal_definst.GB.Error.IsDuplicateKeyError) Or (GBasicGBGlobal_definst.GB.Error.IsForeignKeyViolationError)) Then
                                                    ReturnValue = True
                                                End If
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                        Loop
                                    End If
                                    If (ReturnValue) Then
                                        ' Support rows are linked under the new cash state's
                                        ' company code, not the sale's ticket company code.
                                        ReadSaleSupport = SOp.FindFirstSSaleSupport(SSaleSupport)
                                        Do While ReadSaleSupport
                                            ReturnValue = GSaleOperation.LinkSaleSupport(GSaleOperation.TicketCompanyCode, SSaleSupport.SupportCode, GCashState.CompanyCode, SSaleSupport.PaperCode, SSaleSupport.NumOrder, SSaleSupport.PaperSource, SSaleSupport.Quantity, SSaleSupport.RealQuantityUsed, False)
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleSupport = SOp.FindNextSSaleSupport(SSaleSupport)
                                        Loop
                                    End If
                                    If (ReturnValue) Then
                                        ' ReadSaleSupport is reused here as the loop flag for
                                        ' error rows. Any link failure stops the rows and, via
                                        ' ReturnValue, the operation pass.
                                        ReadSaleSupport = SOp.FindFirstSError(SError)
                                        Do While ReadSaleSupport
                                            ReturnValue = GSaleOperation.LinkSError(SError, False)
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleSupport = SOp.FindNextSError(SError)
                                        Loop
                                    End If


                                    'Archivage des informations de vente dans les historique de la fiche client,
                                    'ici ArchiveSaleAndBadgeHisto ne peut renvoyer false pour donc contionuer la boucle.
                                    If ReturnValue And SCRMClientManagementAllowed And GGCLientGGCGlobal_definst.GGC.CConfig.SaleHisto.Value Then
                                        ' When archiving applies, the client sale record is added
                                        ' and its stored more-info rows are linked only when the
                                        ' operation has a client code. Duplicate key and foreign
                                        ' key errors are tolerated as in the sale links.
                                        If ArchiveSaleAndBadgeHisto(SOp, GClientSaleOperation) Then
                                            ReturnValue = GClientSaleOperation.AddNew(False)

                                            If ReturnValue Then
                                                ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                                Do While ReadSaleMoreInfo
                                                    If ((SToken.Store.Value) And (SToken.Info.Value <> "") And (SOp.ClientCode.Value <> "")) Then
                                                        ReturnValue = GClientSaleOperation.LinkClientSaleMoreInfo(GSaleOperation.TicketCompanyCode, SToken.Code, SToken.InternalRef, SToken.Info, SToken.Quantity, SToken.NumOrder, False)
                                                        If (ReturnValue = False) AndAlso ((GBasicGBGlobal_definst.GB.Error.IsDuplicateKeyError) Or (GBasicGBGlobal_definst.GB.Error.IsForeignKeyViolationError)) Then
                                                            ReturnValue = True
                                                        End If
                                                    End If
                                                    If (ReturnValue = False) Then
                                                        Exit Do
                                                    End If
                                                    ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                                Loop
                                            End If
                                        End If
                                    End If

                                    'SCRM
                                    If ReturnValue And SCRMClientManagementAllowed And SOp.ClientCode.Value <> "" Then
                                        ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                        Do While ReadSaleMoreInfo
                                            If SToken.Code.Value = "CTNUM" And SToken.Info.Value <> "" Then
                                                ReturnValue = BadgeHistoManager(SToken, SOp.ClientCode, SOp.OperationDate)
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                        Loop
                                    End If

                                ' Refill and add-credit operations are counted as payment
                                ' operations. Their more-info rows are copied only when Info is
                                ' non-empty, with no Store check and no tolerated key errors.
                                Case GSale.GDeclaration.EOperation.Refill, GSale.GDeclaration.EOperation.AddCredit
                                    NbPaymentOperation = NbPaymentOperation + 1
                                    InitAccoutingOperation(SOp, GPaymentOperation)
                                    ReturnValue = GPaymentOperation.AddNew(False)
                                    If (ReturnValue) Then
                                        ReadSaleMoreInfo = SOp.FindFirstSPaymentMoreInfo(GsmRemarks, Nothing)
                                        Do While ReadSaleMoreInfo
                                            If (GsmRemarks.Info.Value <> "") Then
                                                ReturnValue = GPaymentOperation.LinkPaymentMoreInfo(GsmRemarks.CompanyCode, GsmRemarks.Code, GsmRemarks.InternalRef, GsmRemarks.Info, False)
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSPaymentMoreInfo(GsmRemarks)
                                        Loop
                                    End If

                                    'Archivage des informations de vente dans les historique de la fiche client
                                    If ReturnValue And SCRMClientManagementAllowed And GGCLientGGCGlobal_definst.GGC.CConfig.SaleHisto.Value Then
                                        If ArchiveSaleAndBadgeHisto(SOp, GClientPaymentOperation) Then
                                            ' The client payment insert's result is not stored in
                                            ' ReturnValue. If it returns False, its more-info
                                            ' linking is just skipped and the pass continues.
                                            If GClientPaymentOperation.AddNew(False) Then
                                                ReadSaleMoreInfo = SOp.FindFirstSPaymentMoreInfo(GsmRemarks, Nothing)
                                                Do While ReadSaleMoreInfo
                                                    If ((GsmRemarks.Info.Value <> "") And (SOp.ClientCode.Value <> "")) Then
                                                        ReturnValue = GClientPaymentOperation.LinkClientPaymentMoreInfo(GsmRemarks.CompanyCode, GsmRemarks.Code, GsmRemarks.InternalRef, GsmRemarks.Info, False)
                                                    End If
                                                    If (ReturnValue = False) Then
                                                        Exit Do
                                                    End If
                                                    ReadSaleMoreInfo = SOp.FindNextSPaymentMoreInfo(GsmRemarks)
                                                Loop
                                            End If
                                        End If
                                    End If

                                ' Presale add and delete become order operations linked under
                                ' GOrderOperation.CompanyCode. Any link error stops the pass.
                                Case GSale.GDeclaration.EOperation.AddPresale, GSale.GDeclaration.EOperation.DeletePresale
                                    NbOrderOperation = NbOrderOperation + 1
                                    InitAccoutingOperation(SOp, GOrderOperation)
                                    ReturnValue = GOrderOperation.AddNew(False)
                                    If (ReturnValue) Then
                                        ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                        Do While ReadSaleMoreInfo
                                            If ((SToken.Store.Value) And (SToken.Info.Value <> "")) Then
                                                ReturnValue = GOrderOperation.LinkOrderMoreInfo(GOrderOperation.CompanyCode, SToken.Code, SToken.InternalRef, SToken.Info, SToken.Quantity, SToken.NumOrder, False)
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                        Loop
                                    End If
                            End Select

                            ' One failed step ends the operation pass, and the later steps for
                            ' this state are skipped through the ReturnValue checks.
                            If (ReturnValue = False) Then
                                Exit Do
                            End If
                            ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextSOperation(SOp)
                        Loop
                    End If

                    If ReturnValue Then
                        ' Second pass over operations, started with FindFirstSOperation(True, …,
                        ' False). It handles only the four types below; all others are skipped
                        ' without changing ReturnValue.
                        ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstSOperation(True, SOp, False)
                        Do While ReadSupport
                            Select Case SOp.OperationType
                                Case GSale.GDeclaration.EOperation.DeletePresaleWithRefill, GSale.GDeclaration.EOperation.DeletePresaleWithCredit
                                    NbSaleOperation = NbSaleOperation + 1
                                    InitAccoutingOperation(SOp, GSaleOperation)
                                    InitAccoutingLinkSaleOperation(SOp, GSaleOperation)
                                    ReturnValue = GSaleOperation.AddNew(False)
                                    ' A single retry is made, only for a foreign key violation.
                                    ' Any other error, or a second failure, ends the pass.
                                    If (ReturnValue = False) AndAlso (GBasicGBGlobal_definst.GB.Error.IsForeignKeyViolationError) Then
                                        'Prise en compte du cas paiement avant la commande non encore saisie
                                        ResetAccoutingLinkSaleOperation(GSaleOperation)
                                        ReturnValue = GSaleOperation.AddNew(False)
                                    End If
                                    If (ReturnValue) Then
                                        ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                        Do While ReadSaleMoreInfo
                                            If ((SToken.Store.Value) And (SToken.Info.Value <> "")) Then
                                                ReturnValue = GSaleOperation.LinkSaleMoreInfo(GSaleOperation.TicketCompanyCode, SToken.Code, SToken.InternalRef, SToken.Info, SToken.Quantity, SToken.NumOrder, False)
                                                If (ReturnValue = False) AndAlso ((GBasicGBGlobal_definst.GB.Error.IsDuplicateKeyError) Or (GBasicGBGlobal_definst.GB.Error.IsForeignKeyViolationError)) Then
                                                    ReturnValue = True
                                                End If
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                        Loop
                                    End If
                                    If (ReturnValue) Then
                                        ReadSaleSupport = SOp.FindFirstSSaleSupport(SSaleSupport)
                                        Do While ReadSaleSupport
                                            ReturnValue = GSaleOperation.LinkSaleSupport(GSaleOperation.TicketCompanyCode, SSaleSupport.SupportCode, GCashState.CompanyCode, SSaleSupport.PaperCode, SSaleSupport.NumOrder, SSaleSupport.PaperSource, SSaleSupport.Quantity, SSaleSupport.RealQuantityUsed, False)
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleSupport = SOp.FindNextSSaleSupport(SSaleSupport)
                                        Loop
                                    End If
                                    If (ReturnValue) Then
                                        ReadSaleSupport = SOp.FindFirstSError(SError)
                                        Do While ReadSaleSupport
                                            ReturnValue = GSaleOperation.LinkSError(SError, False)
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleSupport = SOp.FindNextSError(SError)
                                        Loop
                                    End If
                                    'Archivage des informations de vente dans les historique de la fiche client,
                                    'ici ArchiveSaleAndBadgeHisto ne peut renvoyer false pour donc contionuer la boucle.
                                    If ReturnValue AndAlso (SCRMClientManagementAllowed And GGCLientGGCGlobal_definst.GGC.CConfig.SaleHisto.Value) Then
                                        If ArchiveSaleAndBadgeHisto(SOp, GClientSaleOperation) Then
                                            ReturnValue = GClientSaleOperation.AddNew(False)
                                        End If
                                    End If
                                ' Order validations are linked to their order with
                                ' InitAccoutingLinkOrderOperation and have no fallback for a
                                ' missing link. More info is keyed by TicketCompanyCode here.
                                Case GSale.GDeclaration.EOperation.ValidateOrderWithCredit, GSale.GDeclaration.EOperation.ValidateOrderWithRefill
                                    NbOrderOperation = NbOrderOperation + 1
                                    InitAccoutingOperation(SOp, GOrderOperation)
                                    InitAccoutingLinkOrderOperation(SOp, GOrderOperation)
                                    ReturnValue = GOrderOperation.AddNew(False)
                                    If (ReturnValue) Then
                                        ReadSaleMoreInfo = SOp.FindFirstSSaleMoreInfo(SToken, False, Nothing, 0)
                                        Do While ReadSaleMoreInfo
                                            If ((SToken.Store.Value) And (SToken.Info.Value <> "")) Then
                                                ReturnValue = GOrderOperation.LinkOrderMoreInfo(GOrderOperation.TicketCompanyCode, SToken.Code, SToken.InternalRef, SToken.Info, SToken.Quantity, SToken.NumOrder, False)
                                            End If
                                            If (ReturnValue = False) Then
                                                Exit Do
                                            End If
                                            ReadSaleMoreInfo = SOp.FindNextSSaleMoreInfo(SToken, False)
                                        Loop
                                    End If
                            End Select
                            If (ReturnValue = False) Then
                                Exit Do
                            End If
                            ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextSOperation(SOp)
                        Loop

                    End If

                    If ReturnValue Then
                        ' Stock rows take the new cash state's company and reference as parent.
                        ' The paper and range fields come from the source stock row.
                        ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstSStock(SStock)
                        Do While ReadSupport
                            GStock.CashState_CompanyCode.Value = GCashState.CompanyCode.Value
                            GStock.CashState_InternalRef.Value = GCashState.InternalRef.Value
                            GStock.PaperCompanyCode.Value = SStock.PaperCompanyCode.Value
                            GStock.PaperCode.Value = SStock.PaperCode.Value
                            GStock.InternalRef = SStock.InternalRef
                            GStock.StartNum = SStock.StartNum
                            GStock.EndNum = SStock.EndNum
                            GStock.Quantity = SStock.Quantity
                            GStock.NoPrintedQuantity = SStock.NoPrintedPaperQty
                            GStock.NPPQRemark.Value = SStock.NPPQRemark.Value
                            ReturnValue = GStock.AddNew(False)
                            If (ReturnValue = False) Then
                                Exit Do
                            End If
                            ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextSStock(SStock)
                        Loop
                    End If

                    '-- Insert Credit Temposki --
                    '*
                    If ReturnValue Then
                        ' SOp is reused as the row buffer for credit rows. Company and cash state
                        ' reference are taken from the row itself rather than from GCashState.
                        ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstSCreditTemposki(SOp)
                        Do While ReadSupport
                            GCreditTemposki.CompanyCode.Value = SOp.CompanyCode.Value
                            GCreditTemposki.CashState_InternalRef.Value = SOp.SCashState_InternalRef.Value
                            GCreditTemposki.InternalRef = SOp.InternalRef
                            GCreditTemposki.TransactionCode = SOp.TransactionCode
                            GCreditTemposki.OperationDate.Value = SOp.OperationDate.Value
                            GCreditTemposki.CardNumber = SOp.NumControlTicket
                            GCreditTemposki.BarCode.Value = SOp.TicketLabel.Value
                            GCreditTemposki.Credit.Value = SOp.TicketPrice.Value
                            ReturnValue = GCreditTemposki.AddNew(False)
                            If (ReturnValue = False) Then
                                Exit Do
                            End If
                            ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextSCreditTemposki(SOp)
                        Loop
                    End If

                    If ReturnValue Then
                        ' Paper management rows are copied like stock rows, without the
                        ' non-printed quantity fields.
                        ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstSPaperManagement(SPaperManagement)
                        Do While ReadSupport
                            GPaperManagement.CashState_CompanyCode.Value = GCashState.CompanyCode.Value
                            GPaperManagement.CashState_InternalRef.Value = GCashState.InternalRef.Value
                            GPaperManagement.PaperCompanyCode.Value = SPaperManagement.PaperCompanyCode.Value
                            GPaperManagement.PaperCode.Value = SPaperManagement.PaperCode.Value
                            GPaperManagement.InternalRef = SPaperManagement.InternalRef
                            GPaperManagement.StartNum = SPaperManagement.StartNum
                            GPaperManagement.EndNum = SPaperManagement.EndNum
                            GPaperManagement.Quantity = SPaperManagement.Quantity
                            ReturnValue = GPaperManagement.AddNew(False)
                            If (ReturnValue = False) Then
                                Exit Do
                            End If
                            ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextSPaperManagement(SPaperManagement)
                        Loop
                    End If

                    If ReturnValue Then
                        ' SOp is reused as the search key, so its cash state reference and company
                        ' must be set before FindFirstRecycledKeycard. The loop checks
                        ' ReturnValue, so a failed insert ends it without fetching the next card.
                        SOp.SCashState_InternalRef.Value = GSaleGSLGlobal_definst.GSL.SCashState.InternalRef.Value
                        SOp.CompanyCode.Value = GSaleGSLGlobal_definst.GSL.SCashState.CompanyCode.Value
                        ReadSupport = GSaleGSLGlobal_definst.GSL.FindFirstRecycledKeycard(SOp, SRecycled)
                        Do While ReturnValue And ReadSupport
                            Recycled.CompanyCode.Value = GCashState.CompanyCode.Value
                            Recycled.SCashState_InternalRef.Value = GCashState.InternalRef.Value
                            Recycled.InternalRef.Value = SRecycled.InternalRef.Value
                            Recycled.RecycledDate.Value = SRecycled.RecycledDate.Value
                            Recycled.SerialNumber.Value = SRecycled.SerialNumber.Value
                            ReturnValue = Recycled.AddNew(False)
                            If (ReturnValue = True) Then
                                ReadSupport = GSaleGSLGlobal_definst.GSL.FindNextRecycledKeycard(SRecycled)
                            End If
                        Loop
                    End If
                End If


                '*
                'Fin de la transaction locale
                If (ReturnValue) Then
                    ' Saving the source state persists the processing flag set above. It runs only
                    ' if every copy succeeded, and its result decides how the transactions end.
                    ReturnValue = GSaleGSLGlobal_definst.GSL.SCashState.Update(False, False)
                End If
                ' All three transactions end with the same flag in reverse order of opening (GGC,
                ' GSL, then MDB), so their outcomes stay aligned.
                GGCLientGGCGlobal_definst.GGC.EndTransaction(ReturnValue)
                GSaleGSLGlobal_definst.GSL.EndTransaction(ReturnValue)
                GGlobal.MDB.EndTransaction(ReturnValue)
            End If

            If (ReturnValue) And (IsReadCancelOp) Then
                ' Cancel operations are inserted after the three transactions have ended, while
                ' the sale database is still locked. Each insert goes through InsertSaleCancel,
                ' and the first False ends the scan.
                ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindFirstCancelSOperation(False, SCancelOp, True)
                Do While ReadSupport
                    ReturnValue = InsertSaleCancel(SCancelOp, GSaleGSLGlobal_definst.GSL.SCashState, AutomaticMoreInfoCancel)
                    If Not (ReturnValue) Then
                        Exit Do
                    End If
                    ReadSupport = GSaleGSLGlobal_definst.GSL.SCashState.FindNextCancelSOperation(SCancelOp)
                Loop
            End If
            '*
            'Déverrouillage base de vente
            If (IsReadCancelOp) Then
                ' The unlock runs whenever IsReadCancelOp is True, whether or not the copy
                ' succeeded. Its result is stored in ReadSupport and does not affect the return
                ' value.
                ReadSupport = GSaleGSLGlobal_definst.GSL.UnLockDatabase
            End If

            '*
            'Fin de la transaction
            If (ReturnValue) Then
                If IsReadCancelOp Then 'Les états seront comptés comme état de caisse traités
                    ' The signature check is done only under the French fiscal rule. A mismatch
                    ' lowers NbCertified but still counts the state as processed and does not fail
                    ' the load.
                    If GDataGDGlobal_definst.GD.GDConfig.FrenchFiscalRule AndAlso Sign IsNot Nothing Then CloseOk = GBasic.HashSign.Verify(Sign.GetDataToSign(), GSaleGSLGlobal_definst.GSL.SCashState.Signature)
                    If CloseOk Then
                        NbCertified += 1
                    End If
                    NbCashState += 1
                    NbSaleOp += NbSaleOperation
                    NbPaymentOp += NbPaymentOperation
                    NbOrderOp += NbOrderOperation
                End If
            Else
                ' The first failing state stops the loop. Its operation counts are not added, and
                ' later states are not attempted.
                Exit For
            End If
        Next

        ' Runs once after the loop, using the company found from the first state, and only if the
        ' last state was locked and nothing failed.
        If (ReturnValue) And (IsReadCancelOp) And (AutomaticMoreInfoCancel) Then
            UpdateSaleCancel(SCompany.Code, SCRMClientManagementAllowed, AutomaticMoreInfoCancel, Nothing, Nothing)
        End If

        ' Only the last lock attempt matters here. With three states where every lock fails,
        ' NbCashState is 0 and IsReadCancelOp is False, so the result is False. If the first state
        ' was processed and only the last lock failed, NbCashState is 1 and the result stays True.
        If (NbCashState = 0) And (IsReadCancelOp = False) Then
            ReturnValue = False
        End If

        '*
        'Retourner le resultat
        '*
        LoadSCashStates = ReturnValue
    End Function

End Class
