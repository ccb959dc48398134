' Turns each sale-side access-control call into one request to a handshake server and maps the
' reply into a ValidationView. Each public method that takes a data carrier first runs
' ValidateDataCarrier and returns its failure without sending anything. Otherwise it translates
' the communication view into a GConfig, builds a GRequest addressed by issuer and receiver, and
' attaches whitelist records, blacklist records or inquiries. It then sends once and copies the
' outcome through InitValidationViewOK or an error branch. The read methods then walk the reply's
' inquiries and fill PermissionView and TransactionView objects through InitPermissionView and
' InitTransactionView.
Imports GHandShake
Imports GBasic
Namespace ACHandShake
''' <summary>
''' Holds no fields, so every result is built per call from the arguments and the server reply.
''' </summary>
Public Class SaleManager
    Implements IDTASale

#Region "IDTASale"
    ''' <summary>
    ''' Blacklists one permission, named by its UPId, on the carrier for the window from StartDate
    ''' to the EndOfDay of EndDate. Expire and TTo get the same value, so both end bounds of the
    ''' block agree.
    ''' </summary>
    Public Function BlockPermission(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Message As String) As ValidationView Implements IDTASale.BlockPermission
        ' A Luhn mismatch returns error code 3 here without contacting the server.
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        ' The translated config is what Send uses below; the request itself is addressed only by
        ' issuer and receiver IDs.
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim myPermission As New GPermission
        Dim myBlackListRecord As New GBlackListRecord
        Dim myWhiteListRecord As New GWhiteListRecord

        myBlackListRecord.Action = GGlobal.EACHS2Action.add
        myBlackListRecord.Expire.Value = New GBDate(EndDate).EndOfDay
        myBlackListRecord.BlockingReason = GGlobal.EACHS2BlockingReason.other
        myBlackListRecord.DisplayMessage = Message
        myBlackListRecord.From.Value = StartDate
        myBlackListRecord.TTo.Value = myBlackListRecord.Expire.Value
        myBlackListRecord.BlockingType = GGlobal.EACHS2BlockingType.permission
        ' The whitelist record only identifies the target: carrier coding from MakeCoding plus the
        ' UTID built from chip ID and serial number. The permission added to it names which
        ' permission is blocked.
        myWhiteListRecord.SetCodingAndUTID(MakeCoding(DatacarrierId), GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber))
        myPermission.UPId = PermissionId
        myWhiteListRecord.AddPermission(myPermission)
        myBlackListRecord.WhitelistRecord = myWhiteListRecord
        myReq.AddBlacklistRecord(myBlackListRecord)
        ' Status OK selects the success mapping; any other status takes the hand-written error
        ' branch.
        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            InitValidationViewOK(myJSONResp, myRes)
        Else
            ' Fields are set by hand with the server's raw message, so unlike
            ' InitValidationViewError no "Handshake server error:" prefix is added.
            myRes.ErrorCode = myJSONResp.GBError.ErrNumber
            myRes.ErrorMessage = myJSONResp.GBError.message.Message
            myRes.TraceReceive = myJSONResp.StrResponse
            myRes.TraceSend = myJSONResp.StrSend
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Removes a permission block. The record carries the same carrier and UPId identification as
    ''' BlockPermission, but sets no dates and no message.
    ''' </summary>
    Public Function UnblockPermission(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String) As ValidationView Implements IDTASale.UnblockPermission
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim myPermission As New GPermission
        Dim myBlackListRecord As New GBlackListRecord
        Dim myWhiteListRecord As New GWhiteListRecord

        myBlackListRecord.Action = GGlobal.EACHS2Action.remove
        myBlackListRecord.BlockingType = GGlobal.EACHS2BlockingType.permission
        myBlackListRecord.BlockingReason = GGlobal.EACHS2BlockingReason.other
        myWhiteListRecord.SetCodingAndUTID(MakeCoding(DatacarrierId), GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber))
        myPermission.UPId = PermissionId
        myWhiteListRecord.AddPermission(myPermission)
        myBlackListRecord.WhitelistRecord = myWhiteListRecord
        myReq.AddBlacklistRecord(myBlackListRecord)
        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            InitValidationViewOK(myJSONResp, myRes)
        Else
            myRes.ErrorCode = myJSONResp.GBError.ErrNumber
            myRes.ErrorMessage = myJSONResp.GBError.message.Message
            myRes.TraceReceive = myJSONResp.StrResponse
            myRes.TraceSend = myJSONResp.StrSend
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Removes a carrier-wide block. The whitelist record is identified only by coding and UTID and
    ''' holds no permission.
    ''' </summary>
    Public Function UnblockDataCarrier(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView) As ValidationView Implements IDTASale.UnblockDataCarrier
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim myBlackListRecord As New GBlackListRecord
        Dim myWhiteListRecord As New GWhiteListRecord

        myBlackListRecord.Action = GGlobal.EACHS2Action.remove
        myBlackListRecord.BlockingType = GGlobal.EACHS2BlockingType.carrier
        myBlackListRecord.BlockingReason = GGlobal.EACHS2BlockingReason.other

        ' TTo is one day before the current time, so the end bound sent with the removal already
        ' lies in the past; From and Expire are not set.
        myBlackListRecord.TTo.Value = Now.AddDays(-1)
        myWhiteListRecord.SetCodingAndUTID(MakeCoding(DatacarrierId), GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber))

        myBlackListRecord.WhitelistRecord = myWhiteListRecord

        myReq.AddBlacklistRecord(myBlackListRecord)

        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            InitValidationViewOK(myJSONResp, myRes)
        Else
            myRes.ErrorCode = myJSONResp.GBError.ErrNumber
            myRes.ErrorMessage = myJSONResp.GBError.message.Message
            myRes.TraceReceive = myJSONResp.StrResponse
            myRes.TraceSend = myJSONResp.StrSend
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Uses the same window handling as BlockPermission, but with BlockingType carrier and no
    ''' permission inside the whitelist record, so only the carrier is identified.
    ''' </summary>
    Public Function BlockDataCarrier(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Message As String) As ValidationView Implements IDTASale.BlockDataCarrier
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim myBlackListRecord As New GBlackListRecord
        Dim myWhiteListRecord As New GWhiteListRecord

        myBlackListRecord.Action = GGlobal.EACHS2Action.add
        ' EndOfDay of EndDate becomes Expire and is copied into TTo a few lines below.
        myBlackListRecord.Expire.Value = New GBDate(EndDate).EndOfDay
        myBlackListRecord.BlockingReason = GGlobal.EACHS2BlockingReason.other
        myBlackListRecord.DisplayMessage = Message
        myBlackListRecord.From.Value = StartDate
        myBlackListRecord.TTo.Value = myBlackListRecord.Expire.Value
        myBlackListRecord.BlockingType = GGlobal.EACHS2BlockingType.carrier
        myWhiteListRecord.SetCodingAndUTID(MakeCoding(DatacarrierId), GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber))
        myBlackListRecord.WhitelistRecord = myWhiteListRecord
        myReq.AddBlacklistRecord(myBlackListRecord)

        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            InitValidationViewOK(myJSONResp, myRes)
        Else
            myRes.ErrorCode = myJSONResp.GBError.ErrNumber
            myRes.ErrorMessage = myJSONResp.GBError.message.Message
            myRes.TraceReceive = myJSONResp.StrResponse
            myRes.TraceSend = myJSONResp.StrSend
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Books an order item as a new whitelist permission on its carrier. An empty ActiveSeasonCode
    ''' or a False from SetPropertyOfHS2Permission ends the call with error code 1 and empty traces,
    ''' without sending. On success the result also carries ValidationId and the UPId that was
    ''' written.
    ''' </summary>
    Public Function BookOrderItem(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal OrderItem As GDTASaleAPI.OrderItemView) As ValidationView Implements IDTASale.BookOrderItem
        Dim myRes As ValidationView = ValidateDataCarrier(OrderItem.DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        ' The wrapper is built from the argument, and later steps read the order item through its
        ' MyOI.
        Dim myOrderItem As New OrderItemView(OrderItem)
        ' ActiveSeasonCode and Serror are only read after SetLocalValue has run with the
        ' communication view.
        myOrderItem.SetLocalValue(AccCommView)
        ' An empty season code is reported as missing encoding properties. When Serror is set, it
        ' names the property in the message, e.g. "Encoding property : X not found" for Serror
        ' "X".
        If myOrderItem.ActiveSeasonCode = "" Then
            myRes.ErrorCode = 1
            If myOrderItem.Serror <> "" Then
                myRes.ErrorMessage = "Encoding property : " & myOrderItem.Serror & " not found"
            Else
                myRes.ErrorMessage = "No Encoding properties found"
            End If
            myRes.TraceReceive = ""
            myRes.TraceSend = ""
            myRes.Value = False
            Return myRes
        End If
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim myWhiteListRecord As New GWhiteListRecord
        Dim myPermission As New GPermission
        ' MakeUPID is computed before SetPropertyOfHS2Permission fills the rest of the permission.
        ' The same UPId is returned as PermissionId on success.
        myPermission.UPId = myOrderItem.MakeUPID()
        If myOrderItem.SetPropertyOfHS2Permission(myPermission) Then
            myWhiteListRecord.Action = GGlobal.EACHS2Action.add
            ' The whitelist entry expires at the order item's StopValidityDate.
            myWhiteListRecord.Expire.Value = myOrderItem.StopValidityDate
            ' The identity comes from MyOI.DatacarrierId on the wrapper, the same id the Luhn
            ' check was run on.
            myWhiteListRecord.SetCodingAndUTID(MakeCoding(myOrderItem.MyOI.DatacarrierId), GGlobal.MakeUTID(myOrderItem.MyOI.DatacarrierId.ChipID, myOrderItem.MyOI.DatacarrierId.SerialNumber))
            myWhiteListRecord.AddPermission(myPermission)
            myReq.AddWhitelistRecord(myWhiteListRecord)
            Dim myJSONResp As GResponseView = myReq.Send(myConfig)
            If myJSONResp.Status = GResponseView.StatusEnum.OK Then
                InitValidationViewOK(myJSONResp, myRes)
                ' ValidationId is the serial number of the order item's G7PermissionId, rendered
                ' as text.
                myRes.ValidationId = myOrderItem.MyOI.G7PermissionId.SerialNumber.ToString()
                myRes.PermissionId = myPermission.UPId
            Else
                myRes.ErrorCode = myJSONResp.GBError.ErrNumber
                myRes.ErrorMessage = myJSONResp.GBError.message.Message
                myRes.TraceReceive = myJSONResp.StrResponse
                myRes.TraceSend = myJSONResp.StrSend
                myRes.Value = False
            End If
        Else
            ' A False from SetPropertyOfHS2Permission gets the same code and message as a missing
            ' season code with no Serror, and no request is sent.
            myRes.ErrorCode = 1
            myRes.ErrorMessage = "No Encoding properties found"
            myRes.TraceReceive = ""
            myRes.TraceSend = ""
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Cancels a booked item by adding a blacklist block with reason canceled on its permission; it
    ''' does not remove the whitelist entry. It runs the same carrier and encoding checks as
    ''' BookOrderItem and rebuilds the UPId through MakeUPID, so the block names that same
    ''' permission.
    ''' </summary>
    Public Function CancelOrderItem(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal OrderItem As GDTASaleAPI.OrderItemView) As ValidationView Implements IDTASale.CancelOrderItem
        Dim myRes As ValidationView = ValidateDataCarrier(OrderItem.DatacarrierId)
        If myRes.Value = False Then Return myRes

        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)

        Dim myOrderItem As New OrderItemView(OrderItem)
        myOrderItem.SetLocalValue(AccCommView)
        If myOrderItem.ActiveSeasonCode = "" Then
            myRes.ErrorCode = 1
            If myOrderItem.Serror <> "" Then
                myRes.ErrorMessage = "Encoding property : " & myOrderItem.Serror & " not found"
            Else
                myRes.ErrorMessage = "No Encoding properties found"
            End If
            myRes.TraceReceive = ""
            myRes.TraceSend = ""
            myRes.Value = False
            Return myRes
        End If
        Dim myWhiteListRecord As New GWhiteListRecord
        myWhiteListRecord.SetCodingAndUTID(MakeCoding(myOrderItem.MyOI.DatacarrierId), GGlobal.MakeUTID(myOrderItem.MyOI.DatacarrierId.ChipID, myOrderItem.MyOI.DatacarrierId.SerialNumber))

        Dim myPermission As New GPermission
        myPermission.UPId = myOrderItem.MakeUPID()
        myWhiteListRecord.AddPermission(myPermission)

        Dim myBlackListRecord As New GBlackListRecord
        myBlackListRecord.Action = GGlobal.EACHS2Action.add
        ' The block window runs from ValidityStartDate to one year after it. For example, a start
        ' on the 10th of a month gives Expire and TTo on the 10th of that month a year later.
        myBlackListRecord.Expire.Value = myOrderItem.MyOI.ValidityStartDate.AddYears(1)
        myBlackListRecord.BlockingType = GGlobal.EACHS2BlockingType.permission
        myBlackListRecord.BlockingReason = GGlobal.EACHS2BlockingReason.canceled
        myBlackListRecord.DisplayMessage = "Canceled Permission"
        myBlackListRecord.WhitelistRecord = myWhiteListRecord
        myBlackListRecord.From.Value = myOrderItem.MyOI.ValidityStartDate
        myBlackListRecord.TTo.Value = myBlackListRecord.Expire.Value

        myReq.AddBlacklistRecord(myBlackListRecord)

        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            InitValidationViewOK(myJSONResp, myRes)
            ' Only ValidationId is added on success; PermissionId is not set here, unlike
            ' BookOrderItem.
            myRes.ValidationId = myOrderItem.MyOI.G7PermissionId.SerialNumber.ToString()
        Else
            myRes.ErrorCode = myJSONResp.GBError.ErrNumber
            myRes.ErrorMessage = myJSONResp.GBError.message.Message
            myRes.TraceReceive = myJSONResp.StrResponse
            myRes.TraceSend = myJSONResp.StrSend
            myRes.Value = False
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Reports reachability of the handshake server only. The list always holds one entry with Id
    ''' "HS2", whose Status is True when IsAlive answers OK and False otherwise. No carrier check or
    ''' request record is involved.
    ''' </summary>
    Public Function CheckOnlineDTALocations(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView) As List(Of LocationStatusView) Implements IDTASale.CheckOnlineDTALocations
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myPortcountersColl As New List(Of LocationStatusView)
        Dim myPortCounter As New LocationStatusView
        Dim mRes As GResponseView
        ' Host name and port come from the translated config.
        mRes = GGlobal.IsAlive(myConfig.HS2ServerName.Value, myConfig.HS2ServerPort)
        If mRes.Status = GResponseView.StatusEnum.OK Then
            myPortCounter.Id = "HS2"
            myPortCounter.Status = True
            myPortcountersColl.Add(myPortCounter)
        Else
            myPortCounter.Id = "HS2"
            myPortCounter.Status = False
            myPortcountersColl.Add(myPortCounter)
        End If
        Return myPortcountersColl
    End Function

    ''' <summary>
    ''' Inquires permission usage for the order item's permission. It applies the same checks and
    ''' builds the same UPId as CancelOrderItem, and its Value answers whether that permission is
    ''' still unused.
    ''' </summary>
    Public Function ValidateCancelOrderItem(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal OrderItem As GDTASaleAPI.OrderItemView) As ValidationView Implements IDTASale.ValidateCancelOrderItem
        Dim myRes As ValidationView = ValidateDataCarrier(OrderItem.DatacarrierId)
        If myRes.Value = False Then Return myRes

        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)

        Dim myOrderItem As New OrderItemView(OrderItem)
        myOrderItem.SetLocalValue(AccCommView)
        If myOrderItem.ActiveSeasonCode = "" Then
            myRes.ErrorCode = 1
            If myOrderItem.Serror <> "" Then
                myRes.ErrorMessage = "Encoding property : " & myOrderItem.Serror & " not found"
            Else
                myRes.ErrorMessage = "No Encoding properties found"
            End If
            myRes.TraceReceive = ""
            myRes.TraceSend = ""
            myRes.Value = False
            Return myRes
        End If
        Dim UTID As String = GGlobal.MakeUTID(myOrderItem.MyOI.DatacarrierId.ChipID, myOrderItem.MyOI.DatacarrierId.SerialNumber)

        ' The UPId sent here must equal the one looked up in the reply, so MakeUPID is called
        ' again on the same wrapper further down.
        myReq.AddInquiryPermissionUsage(MakeCoding(myOrderItem.MyOI.DatacarrierId), UTID, myOrderItem.MakeUPID(), GGlobal.EACHS2InquiryOption.None)
        ' Value stays True unless the reply is not OK or the server returns a permission-usage
        ' entry for this UPId marked as used. A missing inquiry or an unknown UPId leave it True.
        ' A non-OK reply sets Value False with the server error and both traces.
        myRes.Value = True
        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            Dim myHs2Perm As GPermission
            Dim myHs2Inquiries As GInquiry
            ' InitValidationViewOK sets Value True first; only the nested lookup below can lower
            ' it.
            InitValidationViewOK(myJSONResp, myRes)
            If myJSONResp.HSHAnswer IsNot Nothing Then
                myHs2Inquiries = myJSONResp.HSHAnswer.GetInquiry(GGlobal.EACHS2InquiryType.permissionusage)
                If myHs2Inquiries IsNot Nothing Then
                    myHs2Perm = myHs2Inquiries.GetPermission(myOrderItem.MakeUPID())
                    If myHs2Perm IsNot Nothing Then
                        myRes.Value = Not (myHs2Perm.PermissionUsed)
                    End If
                End If
            End If
        Else
            ' Uses the shared error helper, so the message carries the "Handshake server error:"
            ' prefix.
            InitValidationViewError(myJSONResp, myRes)
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Checks the carrier id's Luhn digit. LuhnCheck over the chip ID as text and the serial number
    ''' must equal LuhnNumber converted with CInt. Callers reuse the returned view as their own
    ''' result, so a passing check seeds the object that the reply later fills.
    ''' </summary>
    Private Function ValidateDataCarrier(ByVal datacarrierid As DataCarrierIdView) As ValidationView
        Dim myRes As New ValidationView
        myRes.Value = CInt(datacarrierid.LuhnNumber) = GGBasic.LuhnCheck(CStr(datacarrierid.ChipID), datacarrierid.SerialNumber)
        If myRes.Value Then
            myRes.ErrorCode = 0
            myRes.ErrorMessage = "OK"
        Else
            myRes.ErrorCode = 3
            myRes.ErrorMessage = "Invalid datacarrier id"
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Copies one server permission into a PermissionView; a Nothing permission leaves the view
    ''' untouched. Scalar fields are overwritten on each call, while transactions are appended to
    ''' colTransactions. When GetPermission or GetPermissions call it twice on one view, the
    ''' counters come from the last call and the transactions from both.
    ''' </summary>
    Private Sub InitPermissionView(ByVal HS2Perm As GPermission, ByRef PermView As PermissionView)
        If HS2Perm Is Nothing Then Exit Sub
        With PermView
            .UPId = HS2Perm.UPId
            .IsBlocked = HS2Perm.IsBlocked
            .LastDate.Value = HS2Perm.LastDate.Value
            ' Used means at least one transaction is recorded, and the transaction list below is
            ' filled only in that case.
            .PermissionUsed = (HS2Perm.GetNumberOfTransaction() > 0)

            If HS2Perm.Days IsNot Nothing Then
                .IsDays = True
                .PurchasedDays = HS2Perm.Days.Purchased
                .UsedDays = HS2Perm.Days.Used
                ' Remaining is purchased minus used; for example, 7 purchased and 3 used days give
                ' 4 remaining. Points and time follow the same rule, and a missing block leaves
                ' its flag and counters as they were.
                .RemainingDays = HS2Perm.Days.Purchased - HS2Perm.Days.Used
            End If
            If HS2Perm.Points IsNot Nothing Then
                .IsPoints = True
                .PurchasedPoints = HS2Perm.Points.Purchased
                .UsedPoints = HS2Perm.Points.Used
                .RemainingPoints = HS2Perm.Points.Purchased - HS2Perm.Points.Used
            End If

            If HS2Perm.Time IsNot Nothing Then
                .IsTime = True
                .PurchasedTime = HS2Perm.Time.Purchased
                .UsedTime = HS2Perm.Time.Used
                .RemainingTime = HS2Perm.Time.Purchased - HS2Perm.Time.Used
            End If
            If PermView.PermissionUsed = True Then
                ' Transactions are walked with the permission's own first/next cursor until
                ' GetNextTransaction returns Nothing.
                Dim HS2Trans As GTransaction = HS2Perm.GetFirstTransaction()
                Dim TransView As TransactionView
                While HS2Trans IsNot Nothing
                    TransView = New TransactionView
                    InitTransactionView(HS2Trans, TransView)
                    .colTransactions.Add(TransView)
                    HS2Trans = HS2Perm.GetNextTransaction()
                End While
            End If
            ' GetG7Validity supplies ValidFrom and ValidTo for the view.
            HS2Perm.GetG7Validity(.ValidFrom, .ValidTo)
        End With
    End Sub

    ''' <summary>
    ''' Copies one server transaction. Area, Checkpoint and Gate parts are read only when present;
    ''' otherwise their view fields keep their previous values.
    ''' </summary>
    Private Sub InitTransactionView(ByVal HS2Trans As GTransaction, ByRef TransView As TransactionView)
        With TransView
            If HS2Trans.Area IsNot Nothing Then
                .AreaEntry = HS2Trans.Area.Entry
                .AreaExit = HS2Trans.Area.EExit
                .AreaName = HS2Trans.Area.Name
                .FirstDayEntry = HS2Trans.Area.FirstDayEntry
                .FirstEntry = HS2Trans.Area.FirstEntry
            End If
            If HS2Trans.Checkpoint IsNot Nothing Then .Checkpoint = HS2Trans.Checkpoint.Name
            .CurrentValue = HS2Trans.CurrentValue
            If HS2Trans.Gate IsNot Nothing Then .Gate = HS2Trans.Gate.Name
            .Releases = HS2Trans.Releases
            ' Status is set True only for a Rejected transaction and is never set False here, so
            ' other statuses keep the default of the fresh view each caller passes.
            If HS2Trans.Status = GGlobal.EACHS2TransactionStatus.Rejected Then .Status = True
            .TransactionDate = HS2Trans.DDate.Value
            .TransactionId = HS2Trans.TransactionId
            .UsedValue = HS2Trans.UsedValue
            .Validated = HS2Trans.Validated
        End With
    End Sub

    ''' <summary>
    ''' Fetches one permission by UPId together with its transactions. Two inquiries go out in one
    ''' request: the carrier's permissions with option unused, and transactions filtered to
    ''' PermissionId. PermissionWithRides is created only when a permission with that UPId is found.
    ''' Otherwise the caller's reference stays as passed and the transaction merge is skipped.
    ''' </summary>
    Public Function GetPermission(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String, ByRef PermissionWithRides As PermissionView) As ValidationView Implements IDTASale.GetPermission
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes
        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim UTID As String = GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber)
        myReq.AddInquiryPermissions(MakeCoding(DatacarrierId), UTID, GGlobal.EACHS2InquiryOption.unused)
        myReq.AddInquiryTransactions(MakeCoding(DatacarrierId), UTID, GGlobal.EACHS2InquiryOption.None, Nothing, Nothing, PermissionId)
        ' This False is always replaced by whichever mapping helper runs after Send.
        myRes.Value = False
        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        If myJSONResp.Status = GResponseView.StatusEnum.OK Then
            Dim HS2Perm As GPermission
            Dim HS2Ticket As GTicket
            Dim HS2Inquiries As GInquiry
            InitValidationViewOK(myJSONResp, myRes)
            If (myJSONResp.HSHAnswer IsNot Nothing) Then
                HS2Inquiries = myJSONResp.HSHAnswer.GetInquiry(GGlobal.EACHS2InquiryType.permission)
                If (HS2Inquiries IsNot Nothing) Then
                    HS2Ticket = HS2Inquiries.GetFirstTicket()
                    If HS2Ticket IsNot Nothing Then
                        HS2Perm = HS2Ticket.GetFirstPermission()
                        While (HS2Perm IsNot Nothing)
                            ' An exact string match on UPId is required; the first match is taken
                            ' and the loop stops.
                            If HS2Perm.UPId = PermissionId Then
                                PermissionWithRides = New PermissionView
                                InitPermissionView(HS2Perm, PermissionWithRides)
                                Exit While
                            End If
                            HS2Perm = HS2Ticket.GetNextPermission()
                        End While
                    End If
                End If

                HS2Inquiries = myJSONResp.HSHAnswer.GetInquiry(GGlobal.EACHS2InquiryType.transaction)
                If HS2Inquiries IsNot Nothing Then
                    HS2Ticket = HS2Inquiries.GetFirstTicket()
                    If HS2Ticket IsNot Nothing Then
                        HS2Perm = HS2Ticket.GetFirstPermission()
                        ' Only the first permission of the first transaction ticket is merged, and
                        ' its UPId is not compared here. The transaction inquiry was filtered by
                        ' PermissionId when it was added.
                        If HS2Perm IsNot Nothing AndAlso PermissionWithRides IsNot Nothing Then
                            InitPermissionView(HS2Perm, PermissionWithRides)
                        End If
                    End If
                End If
            End If
        Else
            InitValidationViewError(myJSONResp, myRes)
        End If
        Return myRes
    End Function

    ''' <summary>
    ''' Lists the carrier's permissions, optionally only valid ones, and merges in transactions
    ''' between the given dates. Views come only from the permission inquiry. The transaction
    ''' inquiry updates views already collected, matched by UPId through ColHashPerms.
    ''' </summary>
    Public Function GetPermissions(ByVal AccessControlCommunicationData As GDTASaleAPI.AccessControlCommunicationView,
                                    ByVal DatacarrierId As DataCarrierIdView,
                                    ByVal StartDate As GBDate,
                                    ByVal EndDate As GBDate,
                                    ByVal OnlyValidOnes As Boolean,
                                    ByRef ColPermissionWithRides As List(Of PermissionView)) As ValidationView Implements IDTASale.GetPermissions
        Dim myRes As ValidationView = ValidateDataCarrier(DatacarrierId)
        If myRes.Value = False Then Return myRes

        Dim AccCommView As AccessControlCommunicationView = AccessControlCommunicationData
        Dim myConfig As GConfig = AccCommView.Translate()
        Dim myReq As New GRequest(AccCommView.IssuerID, AccCommView.ReceiverID)
        Dim HS2Inquiries As GInquiry
        Dim UTID As String = GGlobal.MakeUTID(DatacarrierId.ChipID, DatacarrierId.SerialNumber)
        Dim ColHashPerms As New Dictionary(Of String, PermissionView)
        Dim StartingDate As GBDate = Nothing
        Dim EndingDate As GBDate = Nothing

        ' A Nothing date or one whose DateTimeIsNull is true is passed to the inquiry as Nothing;
        ' a set date is passed as a new GBDate with the same value.
        If StartDate Is Nothing = False AndAlso StartDate.DateTimeIsNull() = False Then
            StartingDate = New GBDate(StartDate.Value)
        End If
        If EndDate Is Nothing = False AndAlso EndDate.DateTimeIsNull() = False Then
            EndingDate = New GBDate(EndDate.Value)
        End If

        myReq.AddInquiryPermissions(MakeCoding(DatacarrierId), UTID, GGlobal.EACHS2InquiryOption.unused)
        myReq.AddInquiryTransactions(MakeCoding(DatacarrierId), UTID, GGlobal.EACHS2InquiryOption.None, StartingDate, EndingDate, Nothing)

        Dim myJSONResp As GResponseView = myReq.Send(myConfig)
        Dim myNewPerm As PermissionView = Nothing
        ' On failure ColPermissionWithRides is left as the caller passed it. On success it is
        ' replaced with a new empty list, even when the reply has no answer.
        If (myJSONResp.Status <> GResponseView.StatusEnum.OK) Then
            InitValidationViewError(myJSONResp, myRes)
            Return myRes
        Else
            InitValidationViewOK(myJSONResp, myRes)
            ColPermissionWithRides = New List(Of PermissionView)
        End If

        If (myJSONResp.HSHAnswer IsNot Nothing) Then

            HS2Inquiries = myJSONResp.HSHAnswer.GetInquiry(GGlobal.EACHS2InquiryType.permission)
            If (HS2Inquiries IsNot Nothing) Then
                Dim myHsPerm As GPermission
                Dim HS2Ticket As GTicket = HS2Inquiries.GetFirstTicket()
                If HS2Ticket IsNot Nothing Then
                    myHsPerm = HS2Ticket.GetFirstPermission()
                    While (myHsPerm IsNot Nothing)
                        Dim myAddIt As Boolean = True
                        ' With OnlyValidOnes, StartingDate serves as the earliest acceptable last
                        ' validity day, next to the check against the current time.
                        If OnlyValidOnes Then myAddIt = IsPermValid(myHsPerm, StartingDate)
                        If myAddIt = True Then
                            myNewPerm = New PermissionView
                            InitPermissionView(myHsPerm, myNewPerm)
                            ColPermissionWithRides.Add(myNewPerm)
                            ' Dictionary.Add throws ArgumentException if two accepted permissions
                            ' share a UPId.
                            ColHashPerms.Add(myNewPerm.UPId, myNewPerm)
                        End If
                        myHsPerm = HS2Ticket.GetNextPermission()
                    End While
                End If
            End If

            ' Transaction pass: each permission found here only updates an already collected view
            ' with the same UPId.
            HS2Inquiries = myJSONResp.HSHAnswer.GetInquiry(GGlobal.EACHS2InquiryType.transaction)
            If (HS2Inquiries IsNot Nothing) Then
                Dim myHsPerm As GPermission
                Dim HS2Ticket As GTicket = HS2Inquiries.GetFirstTicket()
                If HS2Ticket IsNot Nothing Then
                    myHsPerm = HS2Ticket.GetFirstPermission()
                    While (myHsPerm IsNot Nothing)
                        ' Transactions of permissions filtered out above, or absent from the
                        ' permission inquiry, are dropped.
                        If ColHashPerms.ContainsKey(myHsPerm.UPId) = True Then
                            InitPermissionView(myHsPerm, ColHashPerms(myHsPerm.UPId))
                        End If
                        myHsPerm = HS2Ticket.GetNextPermission()
                    End While
                End If
            End If
        End If

        Return myRes
    End Function

    ''' <summary>
    ''' A permission counts as valid when it is not blocked and its last G7 validity day is neither
    ''' before FFrom (when given) nor before now. A last day of yesterday fails even without FFrom.
    ''' A last day next week fails when FFrom lies two weeks ahead.
    ''' </summary>
    Private Function IsPermValid(ByVal Hs2Perm As GPermission, ByVal FFrom As GBDate) As Boolean
        Dim FirstDate As Date
        Dim LastDate As Date
        If Hs2Perm.IsBlocked = True Then Return False
        Hs2Perm.GetG7Validity(FirstDate, LastDate)
        If FFrom Is Nothing = False AndAlso LastDate < FFrom.Value Then Return False
        ' The comparison with Now includes the time of day, so a LastDate at the start of today
        ' already counts as past.
        If LastDate < Now Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Records both raw traces and marks success; Value True here replaces any False the caller set
    ''' before.
    ''' </summary>
    Private Sub InitValidationViewOK(ByVal r As GResponseView, ByRef v As ValidationView)
        With v
            .TraceSend = r.StrSend
            .TraceReceive = r.StrResponse
            .ErrorCode = 0
            .ErrorMessage = "OK"
            .Value = True
        End With
    End Sub

    ''' <summary>
    ''' Failure mapping used by the inquiry methods: the server's error number, and its message
    ''' prefixed with "Handshake server error: ".
    ''' </summary>
    Private Sub InitValidationViewError(ByVal r As GResponseView, ByRef v As ValidationView)
        With v
            .TraceSend = r.StrSend
            .TraceReceive = r.StrResponse
            .ErrorCode = r.GBError.ErrNumber
            .ErrorMessage = String.Format("Handshake server error: {0}", r.GBError.message.Message)
            .Value = False
        End With
    End Sub

    ''' <summary>
    ''' QR symbology, or no id at all, maps to QR coding; any other symbology derives the coding
    ''' from the chip ID alone.
    ''' </summary>
    Private Function MakeCoding(ByVal datacarrierId As DataCarrierIdView) As GGlobal.EACHS2Coding
        If datacarrierId Is Nothing OrElse datacarrierId.Symbology = SymbologyEnum.QR_Code Then
            Return GGlobal.EACHS2Coding.QRCode
        Else
            Return GGlobal.MakeCoding(datacarrierId.ChipID)
        End If
    End Function
#End Region

End Class
End Namespace
