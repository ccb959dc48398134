' Covers several database jobs that go through MDB. It records ticket cancellations in SaleCancel
' and later matches each one to the sale it reverses, optionally copying that sale's per-ticket
' more-info onto the cancelling operation. It links client records to sales by badge number or
' client code, and it inserts, updates and deletes RecycledKeycard rows. It also lists cash states
' whose sale operations are not yet flagged as stored, sets that flag, and walks invoicing filters
' through a result set kept open between calls. The keycard and stored-flag writers open their own
' transaction only when their commit flag is set; otherwise they run inside the caller's
' transaction.
Imports GBasic
Imports GData
Imports GGCLient
Imports GSale

Partial Public Class GMAccount

	Private Enum ErrorLabel
		EFindCashState
		EFindStartCash
		EFindPaymentOperation
		EFindSaleOperation
		EFindOrderOperation
		EFindTransactionOperation
		EFindCashStateIncident
	End Enum

    ''' <summary>
    ''' Writes one SaleCancel row per ticket of the cancelling operation, with the sale-side
    ''' references left at 0 so that UpdateSaleCancel_ can find and fill them later. The ticket
    ''' number comes from the control number or the first number, following the same config switch
    ''' the matching query uses. A zero ticket number writes nothing and still returns True. So does
    ''' a voucher operation, unless automatic more-info is on. Rows written before a failing insert
    ''' stay in place, because no transaction is opened here.
    ''' </summary>
    Private Function InsertSaleCancel(ByVal CancelOp As GSOperation, ByVal SCashState As GSCashState, ByVal AutomaticMoreInfoCancel As Boolean) As Boolean

        Dim i As Short
        Dim StriReq As String
        Dim lNumTicket As Integer
        Dim lNBMultipleCancel As String
        Dim bVoucher, bNegative As New GBBoolean

        If GDataGDGlobal_definst.GD.GDConfig.UseControlTicketNumber.Value Then
            lNumTicket = CancelOp.NumControlTicket
        Else
            lNumTicket = CancelOp.NumFirstTicket
        End If

        bVoucher.Value = GSaleGSLGlobal_definst.GSL.IsVoucherOperation(CancelOp.OperationType)
        bNegative.Value = CBool(CancelOp.Quantity < 0)

        If lNumTicket = 0 Or (bVoucher.Value And Not AutomaticMoreInfoCancel) Then
            InsertSaleCancel = True
            Exit Function
        End If

        ' One row per unit of the absolute quantity, so a cancel with quantity -3 starting at
        ' ticket 1200 writes NumTicket 1200, 1201 and 1202. IsNegative records the sign that
        ' Math.Abs drops here.
        For i = 0 To Math.Abs(CancelOp.Quantity) - 1
            lNBMultipleCancel = lNumTicket + i
            StriReq = "INSERT INTO SaleCancel (SCashState_InternalRef,SaleInternalRef,"
            StriReq = StriReq & "CCashState_InternalRef,CancelInternalRef,NumTicket, IsVoucher, IsNegative) VALUES (0,0"
            StriReq = StriReq & "," & CancelOp.SCashState_InternalRef.VBtoSQL
            StriReq = StriReq & "," & CancelOp.InternalRef
            StriReq = StriReq & "," & lNBMultipleCancel
            StriReq = StriReq & "," & bVoucher.VBtoSQL(MDB.BaseType)
            StriReq = StriReq & "," & bNegative.VBtoSQL(MDB.BaseType)
            StriReq = StriReq & ")"
            If Not MDB.ExecuteQuery(StriReq) Then
                InsertSaleCancel = False
                Exit Function
            End If
        Next
        InsertSaleCancel = True

    End Function

    ''' <summary>
    ''' Runs the matching pass for sale cancels first and then for voucher cancels. If the first
    ''' pass fails, the voucher pass is not attempted and the result is False.
    ''' </summary>
    Public Function UpdateSaleCancel(ByVal CompanyCode As GBString, ByVal ClientAllow As Boolean, ByVal AutomaticMoreInfoCancel As Boolean, Optional ByVal dtBegin As GBDate = Nothing, Optional ByVal dtEnd As GBDate = Nothing) As Boolean
        If Not UpdateSaleCancel_(CompanyCode, ClientAllow, False, AutomaticMoreInfoCancel, dtBegin, dtEnd) Then
            UpdateSaleCancel = False
            Exit Function
        End If

        If Not UpdateSaleCancel_(CompanyCode, ClientAllow, True, AutomaticMoreInfoCancel, dtBegin, dtEnd) Then
            UpdateSaleCancel = False
            Exit Function
        End If

        UpdateSaleCancel = True
    End Function

    ''' <summary>
    ''' Finds every SaleCancel row still marked unmatched, with both sale references at 0, for the
    ''' requested voucher flag. It locates the original sale operation whose ticket range holds the
    ''' cancelled ticket number, then stores that sale's cash state and internal references on the
    ''' row. The result reports only whether the search query ran. A failed row update, or a failed
    ''' more-info copy, is skipped without changing the result.
    ''' </summary>
    Private Function UpdateSaleCancel_(ByVal CompanyCode As GBString, ByVal ClientAllow As Boolean, ByVal bDoVoucher As Boolean, ByVal bAutomaticMoreInfoCancel As Boolean, Optional ByVal dtBegin As GBDate = Nothing, Optional ByVal dtEnd As GBDate = Nothing) As Boolean

        Dim StriReq As String
        Dim NumTicket As Integer
        Dim CCashStateRef As New GBString
        Dim SCashStateRef As New GBString
        Dim CRef As New GBDouble
        Dim SRef As New GBDouble
        Dim rs As GMDBResultSet = Nothing
        Dim bVoucher As New GBBoolean
        Dim OpTable As String
        Dim strNumTicket As String

        bVoucher.Value = bDoVoucher

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'recherche des cancels bien formes 
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If GDataGDGlobal_definst.GD.GDConfig.UseControlTicketNumber.Value Then
            strNumTicket = "NumControlTicket"
        Else
            strNumTicket = "NumFirstTicket"
        End If

        ' Voucher cancels are stored as order operations and plain cancels as sale operations, so
        ' the join to the cancelling operation (Op1) switches table. The original (Op2) is always
        ' looked up in SaleOperation.
        If bDoVoucher Then
            OpTable = "OrderOperation"
        Else
            OpTable = "SaleOperation"
        End If
        StriReq = "SELECT SC.NumTicket as NumTicket, SC.CCashState_InternalRef as CCashRef,"
        StriReq &= "SC.CancelInternalRef as CRef, Op2.CashState_InternalRef as SCashRef, Op2.InternalRef as SRef"
        StriReq &= " FROM (SaleCancel AS SC " & " INNER JOIN " & OpTable & " AS Op1"
        StriReq &= " ON (SC.CancelInternalRef = Op1.InternalRef)"
        StriReq &= " AND (SC.CCashState_InternalRef = Op1.CashState_InternalRef))"
        ' The original sale must come from a cash state on the same cash desk as the cancel, for
        ' the same company, ticket usage and ticket code. Without control ticket numbers, it must
        ' also share the cash desk model and user, since plain first-ticket numbers are only
        ' matched within that narrower scope.
        StriReq &= " INNER JOIN (CashState AS CS INNER JOIN SaleOperation AS Op2 ON"
        StriReq &= " (CS.InternalRef = Op2.CashState_InternalRef)"
        StriReq &= " AND (CS.CompanyCode = Op2.CompanyCode))"
        StriReq &= " ON (Op1.CashDeskCode = CS.CashDeskCode)"
        StriReq &= " AND (Op1.CompanyCode = Op2.CompanyCode)"
        StriReq &= " AND (Op1.TicketUsage = Op2.TicketUsage)"
        StriReq &= " AND (Op1.TicketCode = Op2.TicketCode)"
        If Not GDataGDGlobal_definst.GD.GDConfig.UseControlTicketNumber.Value Then
            StriReq &= " AND (Op1.CashDeskModelCode = CS.CashDeskModelCode) AND (Op1.UserCode = CS.UserCode)"
        End If

        StriReq &= " WHERE  SC.SCashState_InternalRef = '0' "
        StriReq &= " AND SC.SaleInternalRef = " & 0

        ' Only plain sales and voucher purchases with a positive ticket count can be originals.
        ' This keeps the original from being another cancel.
        StriReq &= " AND (Op2.OperationType=" & GSale.GDeclaration.EOperation.OSale
        StriReq &= " OR Op2.OperationType=" & GSale.GDeclaration.EOperation.OBuyVoucher
        StriReq &= ") AND Op2.TicketQuantity>0"
        StriReq &= " AND CS.CompanyCode" & CompanyCode.VBtoSQLEgal
        StriReq &= " AND SC.IsVoucher=" & bVoucher.VBtoSQL(MDB.BaseType)
        ' Keeps originals whose half-open range [first, first + TicketQuantity) holds the
        ' cancelled number. An original numbered 1200 with quantity 3 matches tickets 1200 to
        ' 1202, but not 1203.
        StriReq &= " AND SC.NumTicket >= Op2." & strNumTicket
        StriReq &= " AND SC.NumTicket < (Op2." & strNumTicket & " + Op2.TicketQuantity)"

        ' Either date bound can be omitted; each one present filters on the original cash state's
        ' accounting date, inclusively.
        If Not dtBegin Is Nothing Then
            StriReq &= " AND CS.AccountingDate >= " & dtBegin.DateTimeVBtoSQL(MDB.BaseType)
        End If
        If Not dtEnd Is Nothing Then
            StriReq &= " AND CS.AccountingDate <= " & dtEnd.DateTimeVBtoSQL(MDB.BaseType)
        End If
        If Not MDB.ExecuteQueryWithResultNoNbr(StriReq, rs) Then
            UpdateSaleCancel_ = False
            Exit Function
        End If

        Do While Not rs.EOF
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++
            'mise a jour SaleCancel
            '++++++++++++++++++++++++++++++++++++++++++++++++++++
            CCashStateRef.SQLToVB(rs.rdoColumns("CCashRef"))
            SCashStateRef.SQLToVB(rs.rdoColumns("SCashRef"))
            CRef.Value = rs.rdoColumns("CRef").Value
            SRef.Value = rs.rdoColumns("SRef").Value
            NumTicket = rs.rdoColumns("NumTicket").Value

            ' The update is keyed on the cancel's cash state, internal reference and ticket
            ' number, which together identify the row written by InsertSaleCancel.
            StriReq = " UPDATE SaleCancel SET SCashState_InternalRef=" & SCashStateRef.VBtoSQL
            StriReq &= " ,SaleInternalRef=" & SRef.VBtoSQL
            StriReq &= " WHERE CCashState_InternalRef" & CCashStateRef.VBtoSQLEgal
            StriReq &= " AND CancelInternalRef=" & CRef.VBtoSQL
            StriReq &= " AND NumTicket=" & NumTicket
            ' More-info is copied only after the link was stored, and only in automatic mode; the
            ' voucher variant handles order operations.
            If MDB.ExecuteQuery(StriReq) Then
                If bAutomaticMoreInfoCancel Then
                    If bDoVoucher Then
                        LoadVoucherCancelMoreInfo(CompanyCode, ClientAllow, CCashStateRef, CRef.Value, SCashStateRef, SRef.Value, NumTicket)
                    Else
                        LoadCancelMoreInfo(CompanyCode, ClientAllow, CCashStateRef, CRef.Value, SCashStateRef, SRef.Value, NumTicket)
                    End If
                End If
            End If
            rs.MoveNext()
        Loop


        If rs IsNot Nothing Then rs.Close()
        UpdateSaleCancel_ = True
    End Function

    ''' <summary>
    ''' Joins the integers with commas inside parentheses, for example (3,7,9). An empty array gives
    ''' an empty string with no parentheses.
    ''' </summary>
    Private Function MakeList(ByVal ParamArray arr() As Integer) As String
        Dim ParamIndex As Short

        MakeList = ""
        For ParamIndex = LBound(arr) To UBound(arr)
            If ParamIndex <> LBound(arr) Then
                MakeList = MakeList & ","
            End If
            MakeList = MakeList & arr(ParamIndex)
        Next
        If MakeList <> "" Then
            MakeList = "(" & MakeList & ")"
        End If

    End Function

    ''' <summary>
    ''' Copies the more-info entries of one ticket in the original sale onto the matching ticket of
    ''' the cancelling sale. Returns True when both operations are found, and False otherwise, with
    ''' nothing copied.
    ''' </summary>
    Private Function LoadCancelMoreInfo(ByVal CompanyCode As GBString, ByVal ClientAllow As Boolean, ByVal CCashRef As GBString, ByVal CRef As Double, ByVal SCashRef As GBString, ByVal SRef As Double, ByVal NumTicket As Integer) As Boolean
        Dim MaxInfo As Double
        Dim SOp, COp As New GSaleOperation
        Dim CTOp As New GClientSaleOperation
        Dim MI, Code, CodeInfo As New GBString
        Dim NumOrder, CodeNumLink, MoreInfoIndex As Short
        Dim NumLinkInfo As Short
        Dim sign As Short
        Dim InternalRefMoreInfo As Double
        Dim bExist, bCTOpDone, bCTOpExist As Boolean

        If FindSaleOperation(CompanyCode, SCashRef, SRef, SOp) AndAlso FindSaleOperation(CompanyCode, CCashRef, CRef, COp) Then
            ' Turns the absolute ticket number into a 1-based position inside each operation. For
            ' ticket 1201, a cancel starting at 1201 gives NumLinkInfo 1, and an original starting
            ' at 1200 gives CodeNumLink 2.
            If GDataGDGlobal_definst.GD.GDConfig.UseControlTicketNumber.Value Then
                NumLinkInfo = NumTicket - COp.NumControlTicket + 1
                CodeNumLink = NumTicket - SOp.NumControlTicket + 1
            Else
                NumLinkInfo = NumTicket - COp.NumFirstTicket + 1
                CodeNumLink = NumTicket - SOp.NumFirstTicket + 1
            End If
            ' Walks the original's more-info entries at position CodeNumLink. Each entry found
            ' fills the code, value and order variables that the next lookup and link calls
            ' receive.
            bExist = SOp.FindFirstLinkSaleMoreInfo(Code, CodeInfo, MI, NumOrder, MoreInfoIndex, CodeNumLink)
            Do While bExist
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                '       creation des moreinfo en cas d'annulation automatique
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                sign = Math.Sign(COp.TicketQuantity)
                ' An entry is created only when the cancel has none with that code at that
                ' position. This keeps a repeated pass from duplicating entries.
                If Not COp.FindLinkSaleMoreInfoByCodeAndNumOrder(CodeInfo, NumLinkInfo, MaxInfo, MI, NumOrder) Then
                    'creation du moreinfo a l'indice suivant le max
                    InternalRefMoreInfo = GBasicGBGlobal_definst.GB.InternalRef()
                    COp.LinkSaleMoreInfo(COp.TicketCompanyCode, CodeInfo, InternalRefMoreInfo, MI, sign, NumLinkInfo, False)
                    ' The client sale operation is looked up once, on the first entry created, and
                    ' the result is reused for the rest of the loop. It is looked up only when
                    ' clients are allowed, the cancel carries a client code and it is a client
                    ' sale.
                    If Not bCTOpDone Then
                        bCTOpDone = True
                        If ClientAllow And COp.ClientCode.Value <> "" And COp.OperationType = GSale.GDeclaration.EOperation.OClientSale AndAlso GGCLientGGCGlobal_definst.GGC.FindClientSaleOperation(COp.CompanyCode, CCashRef, CRef, CTOp) Then
                            bCTOpExist = True
                        End If
                    End If
                    If bCTOpExist Then
                        ' The client-side copy reuses the same fresh internal reference, so both
                        ' records of the entry share one identifier.
                        CTOp.LinkClientSaleMoreInfo(COp.TicketCompanyCode, CodeInfo, InternalRefMoreInfo, MI, sign, NumLinkInfo, False)
                    End If
                End If
                bExist = SOp.FindNextLinkSaleMoreInfo(Code, CodeInfo, MI, NumOrder, MoreInfoIndex)
            Loop
            LoadCancelMoreInfo = True
        End If
    End Function

    ''' <summary>
    ''' Same per-ticket copy as LoadCancelMoreInfo, except that the cancelling operation is an order
    ''' operation and no client sale operation is updated. Returns False when either operation is
    ''' not found.
    ''' </summary>
    Private Function LoadVoucherCancelMoreInfo(ByVal CompanyCode As GBString, ByVal ClientAllow As Boolean, ByVal CCashRef As GBString, ByVal CRef As Double, ByVal SCashRef As GBString, ByVal SRef As Double, ByVal NumTicket As Integer) As Boolean
        Dim MaxInfo As Double
        Dim SOp As New GSaleOperation
        Dim COp As New GOrderOperation
        Dim MI, Code, CodeInfo As New GBString
        Dim NumOrder, CodeNumLink, MoreInfoIndex As Short
        Dim NumLinkInfo As Short
        Dim sign As Short
        Dim InternalRefMoreInfo As Double
        Dim bExist As Boolean

        If FindSaleOperation(CompanyCode, SCashRef, SRef, SOp) AndAlso FindOrderOperation(CompanyCode, CCashRef, CRef, COp) Then
            If GDataGDGlobal_definst.GD.GDConfig.UseControlTicketNumber.Value Then
                ' Same 1-based position arithmetic as in LoadCancelMoreInfo, here against the
                ' order operation's numbering.
                NumLinkInfo = NumTicket - COp.NumControlTicket + 1
                CodeNumLink = NumTicket - SOp.NumControlTicket + 1
            Else
                NumLinkInfo = NumTicket - COp.NumFirstTicket + 1
                CodeNumLink = NumTicket - SOp.NumFirstTicket + 1
            End If
            bExist = SOp.FindFirstLinkSaleMoreInfo(Code, CodeInfo, MI, NumOrder, MoreInfoIndex, CodeNumLink)
            Do While bExist
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                '       creation des moreinfo en cas d'annulation automatique
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                sign = Math.Sign(COp.TicketQuantity)
                If Not COp.FindLinkOrderMoreInfoByCodeAndNumOrder(CodeInfo, NumLinkInfo, MaxInfo, MI, NumOrder) Then
                    'creation du moreinfo a l'indice suivant le max
                    InternalRefMoreInfo = GBasicGBGlobal_definst.GB.InternalRef()
                    COp.LinkOrderMoreInfo(COp.TicketCompanyCode, CodeInfo, InternalRefMoreInfo, MI, sign, NumLinkInfo, False)
                End If
                bExist = SOp.FindNextLinkSaleMoreInfo(Code, CodeInfo, MI, NumOrder, MoreInfoIndex)
            Loop
            LoadVoucherCancelMoreInfo = True
        End If
    End Function

    ''' <summary>
    ''' Decides whether a sale has a known client and, if so, has the client-operation initialisers
    ''' fill Op. Returns True when at least one initialiser ran. In badge mode the client comes from
    ''' the sale's CTNUM more-info entries. When there are none, or outside badge mode, it comes
    ''' from the sale's own client code.
    ''' </summary>
    Private Function ArchiveSaleAndBadgeHisto(ByRef SOperation As GSOperation, ByRef Op As Object) As Boolean
        Dim SMoreInfo As New GSSaleMoreInfo
        Dim CodeName As New GBString
        Dim Client As GClient = Nothing
        Dim CT As New GClient
        Dim ClNum As New GBString
        Dim ClCode As New GBString
        Dim dtNow As New GBDate
        Dim strValue As New GBString
        Dim bExist, bExistBadge, bItemFound As Boolean
        bExist = True
        bExistBadge = True
        bItemFound = False

        dtNow.Value = Now
        strValue.Value = ""
        CodeName.Value = "CTNUM"
        If GGCLientGGCGlobal_definst.GGC.CConfig.IdClient = GGCLient.GDeclaration.EIDClient.NumBagde Then
            ' bExistBadge stays True once any CTNUM entry exists, even if every badge lookup later
            ' fails. In that case the client-code fallback below is skipped.
            bExist = SOperation.FindFirstSSaleMoreInfoLinkSale(CodeName, SMoreInfo)
            If Not bExist Then
                bExistBadge = False
            End If
            Do While bExist
                If SMoreInfo.Info.Value <> "" Then
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    '                   recherche du client
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    CT = New GClient
                    ClNum.Value = GetNumBadge(SMoreInfo.Info)
                    ' The badge is resolved to the client code that held it on the operation date.
                    ' A badge that was later reassigned therefore still maps to the original
                    ' holder.
                    bExist = GGCLientGGCGlobal_definst.GGC.FindClientFromOperationDate(SOperation.CompanyCode, ClNum, SOperation.OperationDate, ClCode)
                    If bExist Then
                        bExist = GGCLientGGCGlobal_definst.GGC.FindClient(SOperation.CompanyCode, ClCode, CT)
                    End If
                    If CT.Code.Value <> "" Then
                        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        '       une sortie est associee. Creation du client sortie
                        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        If SOperation.ClientCode.Value = "" Then
                            InitClientSaleOperation(SOperation, Op, CT)
                        Else
                            InitClientSaleOrPaymentOperation(SOperation, Op, Nothing)
                        End If
                        bItemFound = True
                    End If
                End If
                ' bExist is overwritten by the next-entry search, so failed client lookups above
                ' never end the loop early.
                bExist = SOperation.FindNextSSaleMoreInfoLinkSale(SMoreInfo)
            Loop
            If Not bExistBadge And SOperation.ClientCode.Value <> "" Then
                If SOperation.ClientCode.Value <> "" Then
                    Client = New GClient
                    bExist = GGCLientGGCGlobal_definst.GGC.FindClient(SOperation.ClientCompanyCode, SOperation.ClientCode, Client)
                End If
                If bExist And Client IsNot Nothing Then
                    Client = Nothing
                    InitClientSaleOrPaymentOperation(SOperation, Op, Nothing)
                    bItemFound = True
                End If
            End If
        Else
            If SOperation.ClientCode.Value <> "" Then
                Client = New GClient
                bExist = GGCLientGGCGlobal_definst.GGC.FindClient(SOperation.ClientCompanyCode, SOperation.ClientCode, Client)
            End If
            ' If the sale has no client code, bExist keeps its initial True but Client stays
            ' Nothing, so nothing is initialised and the result is False.
            If bExist And Client IsNot Nothing Then
                Client = Nothing
                InitClientSaleOrPaymentOperation(SOperation, Op, Nothing)
                bItemFound = True
            End If
        End If
        ArchiveSaleAndBadgeHisto = bItemFound
    End Function
    ''' <summary>
    ''' Returns the text after the last underscore, so A_12_345 gives 345, and a value without an
    ''' underscore is returned whole. A trailing underscore gives an empty string.
    ''' </summary>
    Private Function GetNumBadge(ByRef Info As GBString) As String
        If Info.Value.Contains("_") Then
            Return Info.Value.Substring(Info.Value.LastIndexOf("_"c) + 1)
        Else
            Return Info.Value
        End If
    End Function
    ''' <summary>
    ''' Inserts one recycled keycard row and reports success. The company code is taken from the
    ''' global data object rather than from RKeycard, while the error info below reports
    ''' RKeycard.CompanyCode.
    ''' </summary>
    Public Function AddNewRecycledKeycard(ByVal RKeycard As GRecycledKeycard, ByVal GComit As Boolean) As Boolean
        Dim CommandSQL As String
        Dim ok As Boolean

        ok = True
        CommandSQL = "INSERT INTO RecycledKeycard (CompanyCode, SCashstate_internalRef, InternalRef, SerialNumber, RecycledDate) VALUES"
        CommandSQL = CommandSQL & "(" & GDataGDGlobal_definst.GD.CompanyCode.VBtoSQL
        CommandSQL = CommandSQL & ", " & RKeycard.SCashState_InternalRef.VBtoSQL
        CommandSQL = CommandSQL & ", " & RKeycard.InternalRef.VBtoSQL
        CommandSQL = CommandSQL & ", " & RKeycard.SerialNumber.VBtoSQL
        CommandSQL = CommandSQL & ", " & RKeycard.RecycledDate.DateTimeVBtoSQL(MDB.BaseType)
        CommandSQL = CommandSQL & ")"

        ' With GComit set, the insert runs in its own transaction, closed with the outcome. When
        ' clear, the caller's transaction, if any, covers it.
        If GComit Then ok = MDB.BeginTransaction
        If ok Then ok = MDB.ExecuteQuery(CommandSQL)
        If GComit Then MDB.EndTransaction(ok)

        ' On failure the shared error object records class, method and key values for the caller
        ' to report; the Boolean result is the only other signal.
        If Not ok Then
            GDataGDGlobal_definst.GD.Error.Class = "GSRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Method = "AddNewRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Info = RKeycard.InternalRef.Value & " " & RKeycard.CompanyCode.Value
        End If
        AddNewRecycledKeycard = ok
    End Function

    ''' <summary>
    ''' Rewrites the serial number and recycled date of the row identified by company code, cash
    ''' state reference and internal reference. Transaction handling and error recording follow
    ''' AddNewRecycledKeycard.
    ''' </summary>
    Public Function UpdateRecycledKeycard(ByVal RKeycard As GRecycledKeycard, ByVal GComit As Boolean) As Boolean
        Dim ok As Boolean = True
        Dim CommandSQL As String
        CommandSQL = "UPDATE RecycledKeycard "
        CommandSQL = CommandSQL & "Set SerialNumber" & RKeycard.SerialNumber.VBtoSQLEgal
        CommandSQL = CommandSQL & ", RecycledDate=" & RKeycard.RecycledDate.DateTimeVBtoSQL(MDB.BaseType)
        CommandSQL = CommandSQL & " WHERE CompanyCode " & RKeycard.CompanyCode.VBtoSQLEgal
        CommandSQL = CommandSQL & " AND SCashstate_internalRef " & RKeycard.SCashState_InternalRef.VBtoSQLEgal
        CommandSQL = CommandSQL & " AND InternalRef " & RKeycard.InternalRef.VBtoSQLEgal

        If GComit Then ok = MDB.BeginTransaction
        If ok Then ok = MDB.ExecuteQuery(CommandSQL)
        If GComit Then MDB.EndTransaction(ok)

        If Not ok Then
            GDataGDGlobal_definst.GD.Error.Class = "GSRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Method = "UpdateRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Info = RKeycard.InternalRef.Value & " " & RKeycard.CompanyCode.Value
        End If
        UpdateRecycledKeycard = ok
    End Function

    ''' <summary>
    ''' Deletes the row with the same three-part key that UpdateRecycledKeycard matches on, with the
    ''' same transaction and error handling.
    ''' </summary>
    Public Function DeleteRecycledKeycard(ByVal RKeycard As GRecycledKeycard, ByVal GComit As Boolean) As Boolean
        Dim ok As Boolean = True
        Dim CommandSQL As String

        CommandSQL = "DELETE FROM RecycledKeycard"
        CommandSQL = CommandSQL & " WHERE CompanyCode " & RKeycard.CompanyCode.VBtoSQLEgal
        CommandSQL = CommandSQL & " AND InternalRef " & RKeycard.InternalRef.VBtoSQLEgal
        CommandSQL = CommandSQL & " AND SCashstate_internalRef" & RKeycard.SCashState_InternalRef.VBtoSQLEgal

        If GComit Then ok = MDB.BeginTransaction
        If ok Then ok = MDB.ExecuteQuery(CommandSQL)
        If GComit Then MDB.EndTransaction(ok)

        If Not ok Then
            GDataGDGlobal_definst.GD.Error.Class = "GSRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Method = "DeleteRecycledKeycard"
            GDataGDGlobal_definst.GD.Error.Info = RKeycard.InternalRef.Value & " " & RKeycard.CompanyCode.Value
        End If
        DeleteRecycledKeycard = ok
    End Function

    ''' <summary>
    ''' Lists cash states in the accounting-date range that have sale operations for the given
    ''' ticket code and minimum unit not yet flagged as stored. csFilter's user, cash desk model and
    ''' cash desk codes narrow the search only when they are non-empty.
    ''' </summary>
    Public Function GetNotStoredCSList(ByVal CompanyCode As GBString, ByVal csFilter As GCashState, ByVal TicketCode As GBString, ByVal TicketMinUnit As Integer, ByVal StartDate As GBDate, ByVal EndDate As GBDate, ByRef CSList As GCollectionGCashState) As Boolean
        Dim StriReq As String
        Dim bExist As Boolean
        Dim Rs As GMDBResultSet = Nothing
        Dim Cs As GCashState
        Dim StriCs As String
        Dim bIsAlreadyStored As New GBBoolean(False)

        ' CSList is replaced before the query runs, so on failure the caller receives an empty
        ' list and False. An empty result is returned as an empty list with True.
        CSList = New GCollectionGCashState()
        StriCs = "CS.CompanyCode, CS.InternalRef, CS.UserCode, CS.CashDEskCode, CS.CashDeskModelCode, CS.PositionNumber, CS.CreationDate, CS.AccountingDate, CS.Status, CS.FirstAdjustTransaction, CS.NumFirstTicket, CS.NumLastTicket, CS.StartCash, CS.StartCashCurrency, CS.StartCashRemark, CS.BAlreadySent, CS.Signature"
        StriReq = "SELECT " & StriCs
        StriReq = StriReq & ",Sum(SO.TicketQuantity) AS Quantity"
        StriReq = StriReq & " FROM CashState AS CS, SaleOperation AS SO"
        StriReq = StriReq & " WHERE CS.InternalRef = SO.CashState_InternalRef"
        StriReq = StriReq & " AND CS.CompanyCode = SO.CompanyCode"
        StriReq = StriReq & " AND CS.AccountingDate >= " & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        StriReq = StriReq & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        StriReq = StriReq & " AND CS.CompanyCode" & CompanyCode.VBtoSQLEgal

        If csFilter.UserCode.Value <> "" Then
            StriReq = StriReq & " AND CS.UserCode" & csFilter.UserCode.VBtoSQLEgal
        End If
        If csFilter.CashDeskModelCode.Value <> "" Then
            StriReq = StriReq & " AND CS.CashDeskModelCode" & csFilter.CashDeskModelCode.VBtoSQLEgal
        End If
        If csFilter.CashDeskCode.Value <> "" Then
            StriReq = StriReq & " AND CS.CashDeskCode" & csFilter.CashDeskCode.VBtoSQLEgal
        End If
        ' Grouping by the stored flag, ticket code and minimum unit, then keeping one value of
        ' each in HAVING, gives one row per cash state. Quantity is the sum of that cash state's
        ' matching unstored ticket quantities.
        StriReq = StriReq & " GROUP BY SO.IsAlreadyStored, SO.TicketCode, SO.TicketMinUnit," & StriCs
        StriReq = StriReq & " HAVING SO.IsAlreadyStored=" & bIsAlreadyStored.VBtoSQL(MDB.BaseType)
        StriReq = StriReq & " AND SO.TicketCode" & TicketCode.VBtoSQLEgal
        StriReq = StriReq & " AND SO.TicketMinUnit=" & TicketMinUnit
        bExist = MDB.ExecuteQueryWithResultNoNbr(StriReq, Rs)
        If bExist Then
            While Not Rs.EOF
                Cs = New GCashState
                InitCashState(Rs, Cs)
                CSList.Add(Cs)
                Rs.MoveNext()
            End While
        End If

        If Rs IsNot Nothing Then
            Rs.Close()
        End If

        GetNotStoredCSList = bExist

    End Function

    ''' <summary>
    ''' Sets the stored flag that GetNotStoredCSList filters on, for every sale operation of one
    ''' cash state with the given ticket code and minimum unit. With GCommit set, it runs in its own
    ''' transaction. Unlike the keycard writers, it records no error details.
    ''' </summary>
    Public Function UpdateIsAlreadyStored(ByVal cs As GCashState, _
                                            ByVal TicketCode As GBString, _
                                            ByVal TicketMinUnit As Integer, _
                                            ByVal isAlreadyStored As GBBoolean, _
                                            ByVal GCommit As Boolean) As Boolean
        Dim ok As Boolean = True

        Dim StriReq As String
        StriReq = "UPDATE SaleOperation SET IsAlreadyStored=" & isAlreadyStored.VBtoSQL(MDB.BaseType)
        StriReq = StriReq & " WHERE TicketCode" & TicketCode.VBtoSQLEgal
        StriReq = StriReq & " AND TicketMinUnit=" & TicketMinUnit
        StriReq = StriReq & " AND CompanyCode" & cs.CompanyCode.VBtoSQLEgal
        StriReq = StriReq & " AND CashState_InternalRef" & cs.InternalRef.VBtoSQLEgal

        If GCommit Then ok = MDB.BeginTransaction
        If ok Then ok = MDB.ExecuteQuery(StriReq)
        If GCommit Then MDB.EndTransaction(ok)

        UpdateIsAlreadyStored = ok

    End Function

#Region "InvoicingFilter"

    ''' <summary>
    ''' Starts a walk over distinct ticket, price group, serial number and permission combinations
    ''' sold under one contract customer and price group. The first match fills InvoicingFilter, and
    ''' FindNextInvoicingFilter continues from the same result set.
    ''' </summary>
    Public Function FindFirstInvoicingFilter(ByVal ContractCustomerCode As GBString, ByVal PriceGroupCode As GBString, ByRef InvoicingFilter As GInvoicingFilter) As Boolean
        Dim strRequest As String

        strRequest = "SELECT SO.TicketCompanyCode, SO.TicketCode, SO.TicketUsage, SO.Voucher"
        strRequest &= ", SO.PriceGroupCompanyCode, SO.PriceGroupCode, SMI1.Info as CTNUM, SMI2.Info as UPID"
        strRequest &= " FROM (SaleOperation as SO INNER JOIN "
        strRequest &= " SaleMoreInfo AS SMI1 ON SO.CompanyCode = SMI1.SaleOperation_CompanyCode"
        strRequest &= " AND SO.CashState_InternalRef = SMI1.SaleOperation_CashStateRef"
        strRequest &= " AND SO.InternalRef = SMI1.SaleOperation_InternalRef)"
        ' Pairs each sale's CTNUM entry with its UPID entry by sharing NumOrder, so the two values
        ' that come from the same ticket position appear on one row.
        strRequest &= " INNER JOIN SaleMoreInfo as SMI2 ON SMI1.NumOrder = SMI2.NumOrder"
        strRequest &= " AND SO.InternalRef = SMI2.SaleOperation_InternalRef"
        strRequest &= " AND SO.CashState_InternalRef = SMI2.SaleOperation_CashStateRef"
        strRequest &= " AND SO.CompanyCode = SMI2.SaleOperation_CompanyCode"

        strRequest &= " WHERE SMI1.MoreInfoCode='CTNUM'" 'Serial number
        strRequest &= " AND SMI2.MoreInfoCode='UPID'" 'PermissionId

        strRequest &= " AND SO.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        strRequest &= " AND SO.PriceGroupCode" & PriceGroupCode.VBtoSQLEgal

        strRequest &= " GROUP BY SO.TicketCompanyCode, SO.TicketCode, SO.TicketUsage, SO.Voucher"
        strRequest &= ", SO.PriceGroupCompanyCode, SO.PriceGroupCode, SMI1.Info, SMI2.Info"

        ' Each operation row adds +1 or -1 by the sign of its quantity, so a combination is kept
        ' only while sales outnumber cancels. Two sales and one cancel give 1 and are kept; one
        ' sale and one cancel give 0 and are dropped.
        strRequest &= " HAVING Sum(SO.TicketQuantity/Abs(SO.TicketQuantity))>0"

        Dim lNumRows As Integer
        ' The result set is kept in MyResultInvoicingFilter for FindNextInvoicingFilter. It is
        ' closed here when it has no rows, and otherwise stays open until the walk reaches its
        ' end.
        FindFirstInvoicingFilter = MDB.ExecuteQueryWithResult(strRequest, MyResultInvoicingFilter, lNumRows)
        If FindFirstInvoicingFilter Then
            If lNumRows = 0 Then
                MyResultInvoicingFilter.Close()
                FindFirstInvoicingFilter = False
            Else
                InitInvoicingFilter(MyResultInvoicingFilter, InvoicingFilter)
            End If

        End If
    End Function

    ''' <summary>
    ''' Requires a previous FindFirstInvoicingFilter that returned True. Advances the shared result
    ''' set and fills InvoicingFilter from the new row, or closes the set and returns False at the
    ''' end.
    ''' </summary>
    Public Function FindNextInvoicingFilter(ByRef InvoicingFilter As GInvoicingFilter) As Boolean
        FindNextInvoicingFilter = True
        MyResultInvoicingFilter.MoveNext()
        If MyResultInvoicingFilter.EOF Then
            MyResultInvoicingFilter.Close()
            FindNextInvoicingFilter = False
        End If

        If FindNextInvoicingFilter Then
            Call InitInvoicingFilter(MyResultInvoicingFilter, InvoicingFilter)
        End If
    End Function

    ''' <summary>
    ''' Copies one result row into InvoicingFilter, using the CTNUM and UPID aliases set in
    ''' FindFirstInvoicingFilter for the serial number and permission id.
    ''' </summary>
    Private Sub InitInvoicingFilter(ByVal MyResult As GMDBResultSet, ByRef InvoicingFilter As GInvoicingFilter)
        With InvoicingFilter

            .PermissionId.SQLToVB(MyResult.rdoColumns("UPID").Value)
            .SerialNumber.SQLToVB(MyResult.rdoColumns("CTNUM").Value)
            .SalePriceGroup_CompanyCode.SQLToVB(MyResult.rdoColumns("PriceGroupCompanyCode").Value)
            .SalePriceGroup_Code.SQLToVB(MyResult.rdoColumns("PriceGroupCode"))
            .TicketCode.SQLToVB(MyResult.rdoColumns("TicketCode").Value)
            .TicketCompanyCode.SQLToVB(MyResult.rdoColumns("TicketCompanyCode").Value)
            .Usage = MyResult.rdoColumns("TicketUsage").Value
            .Voucher.SQLToVB(MyResult.rdoColumns("Voucher").Value)

        End With
    End Sub

#End Region


End Class
