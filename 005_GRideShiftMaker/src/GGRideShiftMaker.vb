' Turns rides made under contract customers' ride contracts into cash-desk sales, each with a
' matching term payment, for one shift. It then records the rides as invoice rides so that later
' runs skip them. Init loads the modules, the ini settings, the log and the message base, and it
' sets EndDate. CheckIfAllIsOK fills Company. MakeShifts opens or reuses a shift and then handles
' each customer in its own sale and invoicing transaction: ride selection, sales, invoice rides
' and the follow-up date. It closes the shift into accounting at the end. existInv and
' invoicedRides live on the instance and are shared by all customers in one run, and InitMailParam
' builds the report mail from the log.
Imports GRideShiftMaker.GGlobal
''' <summary>
''' One instance holds the state for a single run, so Init, CheckIfAllIsOK and MakeShifts are meant
''' to be called on the same object, in that order.
''' </summary>
Public Class GGRideShiftMaker
     ''' <summary>
     ''' Members are numbered from 1 and passed as message codes to MMessage.FindMessage, so each
     ''' member's position is its message id: inserting a member in the middle shifts the text of
     ''' every later label.
     ''' </summary>
     Enum ELabel
        EStart = 1
        EEnd
        ERRCompany
        ErrCurrentSeason
        ErrPPUDatabase
        ErrPPUNotAllowed
        EB2B
        ERideFrom
        ERideTo
        EInvoicingAtFirstRide
        EInvoicingPerUsedDay
        ErrNoValorizationPG
        EInsertedAmount
        ETotalAmount
        ErrShiftFollowUp
        ERRInvoiceRideFK
        ERRInvoiceRideInsert
        ERRGSaleET
        ERRGInvoicingET
        ERRGSaleBT
        ERRGInvoicingBT
        ERRNoB2B
        ERRContract
        ESalesForB2B
        ENotInvoicedSales
        ENotInvoicedRides
        ERRUserAndPOSNotSet
        EShift
        EAccountingDate
        EShiftAlreadyExists
        ERRShiftClosing
        ERRAccountingInit
        ERRShiftLoading
        ERRNoValPGForSalePG
        ERRNoTicket
        ERRNoTaxRate
        ERRNoPrice
        ERRSaleInsert
        ERRSaleMoreInfoInsert
        ERRNoPayment
        EPayment
        ERRPaymentInsert
        ERRTransactionUpdate
        ERRTransactionInsert
        ERRNoSender
        ESubject
        ERRNoServer
        ERRNoReceiver
    End Enum
    ''' <summary>
    ''' GlobalError created here is only a default; Init replaces it with the data module's error
    ''' object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        GGlobal.Config = New GBasic.GConfig
        GlobalError = New GBasic.GError
    End Sub
    Public Company As New GData.GCompany
    Public MDataBaseName As String
    Public GlobalError As GBasic.GError
    ''' <summary>
    ''' The cash desk of the database mdb
    ''' </summary>
    Public CashDesk As New GData.GCashDesk
    ''' <summary>
    ''' Message file : Message\GMGRideShiftMaker.mdb
    ''' </summary>
    Public MMessage As New GBasic.GMMessage
    Public GICRide As GICRide.GGICRide
    Public PriceGroup As New GBasic.GBBoolean
    Public CashDeskModel As New GBasic.GBString
    Public User As New GBasic.GBString
    ''' <summary>
    ''' Becomes True once the placeholder invoice has been found, so AddRides skips the lookup for
    ''' the following customers of the same run.
    ''' </summary>
    Private existInv As Boolean = False
    ''' <summary>
    ''' Loaded at most once per instance, on the first customer whose contract invoices at the first
    ''' ride, and reused for every later customer.
    ''' </summary>
    Private invoicedRides As GBasic.GGenericCollection(Of GInvoicing.GInvoiceRide) = Nothing
    ''' <summary>
    ''' Upper bound of the ride period, set by Init and used both by GetRides and by SaveShiftDate.
    ''' </summary>
    Public EndDate As Date
    ''' <summary>
    ''' Every text comes from message group 1, with the enum value as its code.
    ''' </summary>
    Public Function GetMessage(ByVal code As ELabel) As String
        Return MMessage.FindMessage(1, code)
    End Function
    ''' <summary>
    ''' Initialise the object
    ''' </summary>
    Public Function Init() As Boolean
        Dim result As Boolean = True
        Dim def As String = String.Empty
        result = GGlobal.MyGData.GD.Init
        GlobalError = GGlobal.MyGData.GD.Error

        If result Then
            result = GGlobal.MyGSale.GSL.Init
        End If
        If result Then
            result = GGlobal.MyGSDControl.GGSDC.Init
        End If
        If result Then
            GGlobal.Config.Init(GGlobal.MyGBasic.GB.GPath & "\ini\GUIInvoicing.ini")
        End If
        If result Then
            ' def is reused for both reads; when a key is missing the field keeps its previous
            ' value, and an empty user or cash desk model later makes OpenShift refuse to start.
            If GGlobal.Config.ReadString("Adjustment", "CashDeskModel", "", def, False) Then
                Me.CashDeskModel.Value = def
            End If
            If GGlobal.Config.ReadString("Adjustment", "User", "", def, False) Then
                Me.User.Value = def
            End If
        End If

        If result Then
            GGlobal.Log = New GBasic.GLogFile
            ' The log folder is named after the current time to the minute, with "00" appended, so
            ' two runs in the same minute write into the same folder.
            Log.Init(GGlobal.MyGBasic.GB.GPath & "\History\InvoiceRide\" & Now.ToString("yyyyMMddHHmm") & "00\log.txt")
        End If
        If result Then
            ' The failure is logged as plain text because no message text is available without
            ' this base.
            result = Me.MMessage.Init(MyGBasic.GB.G7Path & "\Message\GMGRideShiftMaker.mdb")
            If Not result Then
                Log.Log("Ouverture de la base de message échouée", True, True)
            End If
        End If
        ' EndDate is set even when initialisation failed; for example, if today is the 10th,
        ' EndDate is the 10th at 23:59:59.999, so rides of the whole current day are included.
        EndDate = Date.Today.AddDays(1).AddMilliseconds(-1)
        Return result
    End Function
    ''' <summary>
    ''' Each check logs its message and stops at the first failure; the Company filled here is used
    ''' by every later step, so this must succeed before MakeShifts.
    ''' </summary>
    Public Function CheckIfAllIsOK() As Boolean
        If Not MyGData.GD.FindCompany(MyGData.GD.CompanyCode, Me.Company) Then
            Log.Log(Me.GetMessage(ELabel.ERRCompany), True, True)
            Return False
        End If

        If Not GGlobal.MyGBasic.GB.IsSeasonCurrent Then
            Log.Log(Me.GetMessage(ELabel.ErrCurrentSeason), True, True)
            Return False
        Else
            ' The ride contract permission and the presence of the ride contract component are
            ' both required; if either is missing the run is refused.
            If Company.Allow("SFRideContract") And MyGData.GD.GDCRide IsNot Nothing Then
                GICRide = New GICRide.GGICRide
                If Not GICRide.Init(Company.Code) Then
                    Log.Log(Me.GetMessage(ELabel.ErrPPUDatabase), True, True)
                    Return False
                End If
            Else
                Log.Log(Me.GetMessage(ELabel.ErrPPUNotAllowed), True, True)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each customer is committed or rolled back on its own, so customers already handled stay
    ''' committed when a later one fails; any early return also skips CloseShift and leaves the
    ''' shift open.
    ''' </summary>
    Public Function MakeShifts(ByVal accountingDate As GBasic.GBDate, ByVal startDate As GBasic.GBDate) As Boolean
        Dim B2Bs As List(Of GData.GContractCustomer) = CollectB2Bs()
        Dim insertedAmount As Decimal
        Dim totalInsertedAmount As Decimal = 0
        Dim smfu As GInvoicing.GShiftMakerFollowUp
        Dim rideStartDate As GBasic.GBDate
        Dim contractFU As GICRide.GContractFollowup
        Dim rideViews As GSDControl.GCollectionGRideView
        Dim valPG As GData.GCollectionGPriceGroup

        ' With no eligible customer, no shift is opened at all.
        If B2Bs Is Nothing OrElse B2Bs.Count = 0 Then
            Return False
        End If
        If Not OpenShift(accountingDate) Then
            Return False
        End If
        For Each B2B As GData.GContractCustomer In B2Bs
            insertedAmount = 0
            Log.Log("----------------------------------------------------------", True, True)
            Log.Log(GetMessage(ELabel.EB2B) & B2B.Code.Value & " " & B2B.Name.Value, True, True)
            smfu = GetShiftMakerFollowUp(B2B)

            If smfu Is Nothing Then
                Return False
            End If
            ' The stored follow-up date is the default start; a non-null startDate replaces it
            ' only when the stored date is later, per IsSupTo. For example, stored 10th with
            ' startDate 5th gives the 5th, and startDate 15th keeps the 10th.
            rideStartDate = getLastDate(smfu)
            If Not startDate.DateIsNull Then
                If rideStartDate.IsSupTo(startDate) Then
                    ' A new GBDate is built instead of assigning a value, so the follow-up's own
                    ' LastShiftDate object is not changed before SaveShiftDate writes it.
                    rideStartDate = New GBasic.GBDate(startDate.Value)
                End If
            End If
            Log.Log(GetMessage(ELabel.ERideFrom) & rideStartDate.Value.ToShortDateString & GetMessage(ELabel.ERideTo) & EndDate.ToShortDateString & "]", True, True)
            contractFU = GetContractFollowUp(B2B)
            If contractFU Is Nothing Then
                Return False
            End If
            Log.Log(IIf(contractFU.Contract.InvoiceMode = GSDControl.IRide.RideForInvoicingModeEnum.First, GetMessage(ELabel.EInvoicingAtFirstRide), GetMessage(ELabel.EInvoicingPerUsedDay)), True, True)
            ' Ride selection reads data before the transaction begins; only the inserts below run
            ' inside it.
            rideViews = GetRides(B2B, contractFU, rideStartDate)
            If Not Me.BeginTrans Then
                Return False
            End If
            'PriceGroup
            valPG = getValPriceGroups(B2B, contractFU.Contract)

            ' This check comes after BeginTrans, so it has to roll back through EndTrans(False)
            ' before returning.
            If valPG Is Nothing OrElse valPG.Count = 0 Then
                Log.Log(Me.GetMessage(ELabel.ErrNoValorizationPG) & B2B.Name.Value, True, True)
                EndTrans(False)
                Return False
            End If
            Dim result As Boolean = True
            ' When there are no rides, no sales are added, but the follow-up date is still saved,
            ' so the next run starts after this period.
            If rideViews IsNot Nothing AndAlso rideViews.Count > 0 Then
                result = AddSales(B2B, rideViews, valPG, insertedAmount)
                If result Then
                    result = AddRides(rideViews, contractFU.Contract.InvoiceMode)
                End If
            End If
            If result Then
                result = SaveShiftDate(smfu)
            End If
            ' EndTrans commits when result is True and rolls back otherwise; a failure to end
            ' either transaction stops the whole run.
            If Not EndTrans(result) Then
                Return False
            End If
            If Not result Then
                Return False
            End If
            Log.Log(Me.GetMessage(ELabel.EB2B) & B2B.Code.Value & " " & B2B.Name.Value & " " & GetMessage(ELabel.EInsertedAmount) & GGlobal.MyGData.GD.MainCurrency.FormatCurr(insertedAmount), True, True)
            ' Only amounts from customers whose transactions were committed reach the total.
            totalInsertedAmount = totalInsertedAmount + insertedAmount
        Next
        If Not CloseShift(accountingDate) Then
            Return False
        End If
        Log.Log(GetMessage(ELabel.ETotalAmount) & GGlobal.MyGData.GD.MainCurrency.FormatCurr(totalInsertedAmount), True, True)
        Return True
    End Function
    ''' <summary>
    ''' The sale transaction is ended first; if that fails, the invoicing transaction is not ended
    ''' at all.
    ''' </summary>
    Private Function EndTrans(ByVal result As Boolean) As Boolean
        If Not GGlobal.MyGSale.GSL.EndTransaction(result) Then
            Log.Log(Me.GetMessage(ELabel.ERRGSaleET), True, True)
            Return False
        End If
        If Not GGlobal.MyGInvoicing.GI.EndTransaction(result) Then
            Log.Log(Me.GetMessage(ELabel.ERRGInvoicingET), True, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' If the invoicing transaction cannot begin, the sale transaction that was just begun is left
    ''' open.
    ''' </summary>
    Private Function BeginTrans() As Boolean
        If Not GGlobal.MyGSale.GSL.BeginTransaction Then
            Log.Log(Me.GetMessage(ELabel.ERRGSaleBT), True, True)
            Return False
        End If
        If Not GGlobal.MyGInvoicing.GI.BeginTransaction Then
            Log.Log(Me.GetMessage(ELabel.ERRGInvoicingBT), True, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Keeps only customers that are marked valid and have a ride contract code; returns Nothing
    ''' rather than an empty list, and MakeShifts checks for both.
    ''' </summary>
    Private Function CollectB2Bs() As List(Of GData.GContractCustomer)
        Dim allB2B As New List(Of GData.GContractCustomer)
        Dim B2Bs As New List(Of GData.GContractCustomer)
        If GGlobal.MyGData.GD.FindAllContractCustomer(Company.Code, allB2B) Then
            For Each B2B As GData.GContractCustomer In allB2B
                If Not String.IsNullOrEmpty(B2B.RideContract_Code.Value) AndAlso B2B.Valid.Value = True Then
                    B2Bs.Add(B2B)
                End If
            Next
        End If
        If B2Bs.Count = 0 Then
            Log.Log(Me.GetMessage(ELabel.ERRNoB2B), True, True)
            Return Nothing
        End If
        Return B2Bs
    End Function
    ''' <summary>
    ''' Init loads the follow-up record of this company and customer; its ExistInDB flag later
    ''' decides between insert and update in SaveShiftDate and getLastDate.
    ''' </summary>
    Private Function GetShiftMakerFollowUp(ByVal B2B As GData.GContractCustomer) As GInvoicing.GShiftMakerFollowUp
        Dim smfu As New GInvoicing.GShiftMakerFollowUp
        If smfu.Init(B2B.CompanyCode, B2B.Code) Then
            Return smfu
        Else
            Log.Log(Me.GetMessage(ELabel.ErrShiftFollowUp) & B2B.Name.Value, True, True)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' The date stored is the day after EndDate, truncated to midnight. Example: EndDate is the
    ''' 10th at 23:59:59.999, one day later is the 11th at 23:59:59.999, and the stored value is the
    ''' 11th at 00:00, where the next run starts.
    ''' </summary>
    Private Function SaveShiftDate(ByVal smfu As GInvoicing.GShiftMakerFollowUp) As Boolean
        Dim tomorrow As Date = EndDate.AddDays(1)
        smfu.LastShiftDate.Value = New Date(tomorrow.Year, tomorrow.Month, tomorrow.Day)
        If smfu.ExistInDB Then
            Return smfu.Update(False)
        Else
            Return smfu.AddNew(False)
        End If
    End Function
    ''' <summary>
    ''' A customer processed for the first time starts at the global configured start date.
    ''' </summary>
    Private Function getLastDate(ByVal smfu As GInvoicing.GShiftMakerFollowUp) As GBasic.GBDate
        If smfu.ExistInDB Then
            Return smfu.LastShiftDate
        Else
            Return MyGData.GD.GDConfig.StartDate
        End If
    End Function
    ''' <summary>
    ''' Every invoice ride points at the same placeholder invoice, detail 1. In first-ride mode the
    ''' date is stored as null, so one row covers a card and permission whatever day the ride was.
    ''' </summary>
    Private Function makeInvoiceRide(ByVal rideView As GSDControl.GRideView, ByVal mode As GSDControl.IRide.RideForInvoicingModeEnum) As GInvoicing.GInvoiceRide
        Dim ir As New GInvoicing.GInvoiceRide
        ir.CompanyCode.Value = "IXNOREL"
        ir.Invoice_Code.Value = "IXNOREL"
        ir.InvoiceDetail_Num = 1
        ir.PermissionId.Value = rideView.PermissionId
        If mode = GSDControl.IRide.RideForInvoicingModeEnum.First Then
            ir.RideDate.SetDateNull()
        Else
            ir.RideDate.Value = rideView.RideDate
        End If
        ir.SerialNumber.Value = rideView.CardSerialNumber
        Return ir
    End Function
    Private Function AddRides(ByVal rideViews As GSDControl.GCollectionGRideView, ByVal mode As GSDControl.IRide.RideForInvoicingModeEnum) As Boolean
        ' Invoice rides need an existing invoice to refer to, so the placeholder is looked up, or
        ' inserted if absent, before any ride row is added.
        If Not existInv Then
            Dim inv As New GInvoicing.GInvoice
            If MyGInvoicing.GI.FindInvoice(New GBasic.GBString("IXNOREL"), New GBasic.GBString("IXNOREL"), inv) Then
                existInv = True
            Else
                If Not InsertInvoiceForForeignKey() Then
                    Log.Log(Me.GetMessage(ELabel.ERRInvoiceRideFK), True, True)
                    Return False
                End If
            End If
        End If
        ' One row is added per ride view, and the first insert failure stops the loop so that
        ' MakeShifts rolls the customer back.
        For Each rideView As GSDControl.GRideView In rideViews
            Dim ri As GInvoicing.GInvoiceRide = Me.makeInvoiceRide(rideView, mode)
            If Not ri.AddNew(False) Then
                Log.Log(Me.GetMessage(ELabel.ERRInvoiceRideInsert), True, True)
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Builds an invoice with zero amounts, null dates and the same placeholder code, company and
    ''' customer values that makeInvoiceRide and GetRides use, then inserts it directly.
    ''' </summary>
    Private Function InsertInvoiceForForeignKey() As Boolean
        Dim AINV As New GInvoicing.GInvoice
        AINV.Adjustment.Value = True
        AINV.AdjustmentAmount.Value = 0
        AINV.Code.Value = "IXNOREL"
        AINV.Comment.Value = "Cette facture sert de foreign key pour la génération des position de caisses"
        AINV.CompanyCode.Value = "IXNOREL"
        AINV.ContractCustomer_Code.Value = "IXNOREL"
        AINV.ContractCustomer_CompanyCode.Value = "IXNOREL"
        AINV.ContractDiscount.Value = 0
        AINV.CreationDate.SetDateNull()
        AINV.CreditAmount.Value = 0
        AINV.CreditAmountRest.Value = 0
        AINV.CurrencyCode.Value = GGlobal.MyGData.GD.GDConfig.MainCurrency_Code.Value
        AINV.DetailAmount.Value = 0
        AINV.DetailPresentation = GInvoicing.GDeclaration.EIDetailPresentation.Undefined
        AINV.EDComment.Value = ""
        AINV.Edit.Value = True
        AINV.EndDate.SetDateNull()
        AINV.ExternalRef.Value = ""
        AINV.ExtraDiscount.Value = 0
        AINV.Group_Code.Value = ""
        AINV.Group_CompanyCode.Value = ""
        AINV.Group_Type.Value = ""
        AINV.IDateMode = GInvoicing.GDeclaration.EIDateMode.YearMonth
        AINV.InformationAmount.Value = 0
        AINV.InvoiceAmount.Value = 0
        AINV.InvoiceAmountTotal.Value = 0
        AINV.Irrecoverable.Value = True
        AINV.IrrecoverableDate.SetDateNull()
        AINV.IsAlreadySent.Value = True
        AINV.IType = GInvoicing.GDeclaration.EInvoiceType.ManagementFees
        AINV.LimitVoucher.Value = False
        AINV.MoreInfo.Value = False
        AINV.PartialPayment.Value = 0
        AINV.PaymentAmountRest.Value = 0
        AINV.PaymentAmountTotal.Value = 0
        AINV.PaymentDate.SetDateNull()
        AINV.PPComment.Value = ""
        AINV.PriceGroup.Value = False
        AINV.Rollup = GInvoicing.GDeclaration.EIRollup.None
        AINV.SaleAmount.Value = 0
        AINV.SalePayDetailAmount.Value = 0
        AINV.SaveSaleAmount.Value = False
        AINV.StartDate.SetDateNull()
        AINV.Status = GInvoicing.GDeclaration.EInvoiceStatus.Recorded
        AINV.TaxAmount.Value = 0
        AINV.TaxInformationAmount.Value = 0
        AINV.TermPayDetailAmount.Value = 0
        AINV.TotalsPresentation = GInvoicing.GDeclaration.EITotalsPresentation.Unknown
        AINV.ValidationDate.SetDateNull()
        Return MyGInvoicing.GI.InsertInvoiceRaw(AINV, False, False)
    End Function
    ''' <summary>
    ''' The customer is attached first because FindContract is called with the contract keys read
    ''' back from it.
    ''' </summary>
    Private Function GetContractFollowUp(ByVal ContractCustomer As GData.GContractCustomer) As GICRide.GContractFollowup
        Dim contractFU As New GICRide.GContractFollowup
        contractFU.ContractCustomer = ContractCustomer
        If Not MyGData.GD.GDCRide.FindContract(contractFU.ContractCustomer.RideContract_CompanyCode, contractFU.ContractCustomer.RideContract_Code, contractFU.Contract) Then
            Log.Log(Me.GetMessage(ELabel.ERRContract) & ContractCustomer.Code.Value, True, True)
            Return Nothing
        End If
        Return contractFU
    End Function
    ''' <summary>
    ''' Maps each sale price group of the contract to its valorisation price group, keyed
    ''' "company|code" of the sale group, which is the key AddSales builds from each ride. Sale
    ''' groups without a valorisation group, or whose valorisation group is not found, are skipped
    ''' silently; an empty result makes MakeShifts abort.
    ''' </summary>
    Private Function getValPriceGroups(ByVal b2b As GData.GContractCustomer, ByVal contract As GDCRide.GContract) As GData.GCollectionGPriceGroup

        Dim valPG As New GData.GCollectionGPriceGroup
        Dim CPG As GBasic.GCodeAndCompany
        Dim SPGs As New GBasic.GCollectionGCodeAndCompany
        Dim valorisationPG As GData.GPriceGroup = Nothing
        contract.GetSalePriceGroupeList(SPGs)
        For Each SPG As GBasic.GCodeAndCompany In SPGs
            CPG = contract.ValorisationPriceGroup(New GBasic.GBString(SPG.CompanyCode), New GBasic.GBString(SPG.Code))
            If Not IsNothing(CPG) Then
                valorisationPG = New GData.GPriceGroup
                If MyGData.GD.FindPriceGroup(New GBasic.GBString(CPG.CompanyCode), New GBasic.GBString(CPG.Code), valorisationPG) Then
                    valPG.Add(valorisationPG, SPG.CompanyCode & "|" & SPG.Code, Nothing, Nothing)
                End If
            End If
        Next

        Return valPG
    End Function
    ''' <summary>
    ''' Narrows the rides in stages: the contract's filters, then in first-ride mode only filters
    ''' not yet invoiced, then the access-control rides between startDate and EndDate, and finally
    ''' only rides without an existing invoice ride row. An empty collection is returned instead of
    ''' Nothing.
    ''' </summary>
    Private Function GetRides(ByVal ContractCustomer As GData.GContractCustomer, ByVal contractFU As GICRide.GContractFollowup, ByVal startDate As GBasic.GBDate) As GSDControl.GCollectionGRideView
        Dim Sales As GSDControl.GCollectionGRideFilter = GGlobal.MyGICRide.InitializeFilters(ContractCustomer.CompanyCode, ContractCustomer.Code, contractFU)
        GGlobal.Log.Log(Me.GetMessage(ELabel.ESalesForB2B) & " " & ContractCustomer.Code.Value & " : " & Sales.Count, True, True)
        If Sales.Count = 0 Then
            Return New GSDControl.GCollectionGRideView
        End If
        If contractFU.Contract.InvoiceMode = GSDControl.IRide.RideForInvoicingModeEnum.First Then
            ' The placeholder customer fetches every invoice ride made under the placeholder
            ' invoice; the list is reused for all later customers in the run.
            If Me.invoicedRides Is Nothing Then
                Dim customer As New GData.GContractCustomer
                customer.Code.Value = "IXNOREL"
                customer.CompanyCode.Value = "IXNOREL"
                Me.invoicedRides = GInvoicing.GGInvoicing.GetAllInvoiceRides(customer)
            End If
            Sales = GetUnInvoicedSales(Sales, invoicedRides)
            GGlobal.Log.Log(Me.GetMessage(ELabel.ENotInvoicedSales) & " " & ContractCustomer.Code.Value & " : " & Sales.Count, True, True)
        End If


        If Sales.Count = 0 Then
            Return New GSDControl.GCollectionGRideView
        End If
        ' The access-control query receives the invoicing mode, so in first-ride mode the ride
        ' views it returns follow that mode.
        Dim rides As GSDControl.GCollectionGRideView = GSDControl.GAccessControl.CurrentAccessControl.GetRideForInvoicing(Me.Company.Code.Value, startDate.Value, EndDate, contractFU.Contract.InvoiceMode, Sales)

        Dim result As New GSDControl.GCollectionGRideView
        For Each rideView As GSDControl.GRideView In rides
            Dim ri2 As New GInvoicing.GInvoiceRide
            Dim rideDate As GBasic.GBDate
            ' The lookup date must match the one makeInvoiceRide stores: null in first-ride mode,
            ' the ride date otherwise.
            If contractFU.Contract.InvoiceMode = GSDControl.IRide.RideForInvoicingModeEnum.First Then
                rideDate = New GBasic.GBDate
                rideDate.SetDateNull()
            Else
                rideDate = New GBasic.GBDate(rideView.RideDate)
            End If
            If Not ri2.FindFromRide(rideDate, New GBasic.GBString(rideView.CardSerialNumber), New GBasic.GBString(rideView.PermissionId)) Then
                result.Add(rideView, Nothing, Nothing, Nothing)
            End If
        Next
        If ((result IsNot Nothing)) Then
            GGlobal.Log.Log(Me.GetMessage(ELabel.ENotInvoicedRides) & " " & ContractCustomer.Code.Value & " : " & result.Count, True, True)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Each filter's key is the null date's short text, followed by the card serial number and the
    ''' permission id, joined by "-". It must match the keys of invoicedRides for a filter to be
    ''' recognised as already invoiced.
    ''' </summary>
    Private Function GetUnInvoicedSales(ByVal Sales As GSDControl.GCollectionGRideFilter, ByVal invoicedRides As GBasic.GGenericCollection(Of GInvoicing.GInvoiceRide)) As GSDControl.GCollectionGRideFilter
        Dim NotInvSales As New GSDControl.GCollectionGRideFilter
        Dim rideKey As String = ""
        Dim EmptyDate As New GBasic.GBDate
        EmptyDate.SetDateNull()
        Dim EmptyDateStr As String = EmptyDate.Value.ToShortDateString
        For Each RideFilter As GSDControl.GRideFilter In Sales
            rideKey = EmptyDateStr & "-" & RideFilter.CardSerialNumber & "-" & RideFilter.PermissionId
            If Not invoicedRides.ExistItem(rideKey) Then
                NotInvSales.Add(RideFilter, Nothing, Nothing, Nothing)
            End If
        Next
        Return NotInvSales
    End Function
    ''' <summary>
    ''' DecodePermissionId splits the id into a number and a control value; only the control value
    ''' is returned.
    ''' </summary>
    Private Function GetControlNumber(ByVal PermissionId As String) As Integer
        Dim num As Integer
        Dim control As Integer
        GSDControl.GAccessControl.CurrentAccessControl.DecodePermissionId(PermissionId, num, control)
        Return control
    End Function
    ''' <summary>
    ''' The user and cash desk model from the ini are required. The cash desk is the one tied to
    ''' this machine's lock key, and an existing current cash state is reused before a new one is
    ''' created.
    ''' </summary>
    Private Function OpenShift(accountingDate As GBasic.GBDate) As Boolean
        ' Or evaluates both sides, and either empty value refuses the shift.
        If String.IsNullOrEmpty(Me.User.Value) Or String.IsNullOrEmpty(Me.CashDeskModel.Value) Then
            Log.Log(Me.GetMessage(ELabel.ERRUserAndPOSNotSet), True, True)
            Return False
        End If
        Dim lockKey As New GBasic.GBString
        Dim result As Boolean = MyGBasic.GB.LockKey(lockKey)
        If result Then
            result = MyGData.GD.FindCashDeskWithLockKey(Company.Code, lockKey, CashDesk)
        End If
        If Not result Then
            Return False
        End If
        ' The bracketed parts are the same ones CloseShift joins to build the shift file name.
        Dim mess As String = String.Format(Me.GetMessage(ELabel.EShift) & " [{0}-{1}-{2}-{3}-{4}], " & Me.GetMessage(ELabel.EAccountingDate) & "=[{5}]", _
                                           Company.Code.Value, CashDesk.CompanyCode.Value, Me.User.Value, Me.CashDeskModel.Value, CashDesk.Code.Value, accountingDate.DateFormatString)
        Log.Log(mess, True, True)
        result = GGlobal.MyGSale.GSL.GetCurrentSCashState(Company.Code, Me.User, Me.CashDeskModel, CashDesk.Code)
        If result Then
            Log.Log(Me.GetMessage(ELabel.EShiftAlreadyExists), True, True)
            Return True
        End If
        result = GGlobal.MyGSale.GSL.CreateCurrentSCashState(Company.Code, Me.User, Me.CashDeskModel, CashDesk.Code)
        Return result
    End Function
    ''' <summary>
    ''' Stops the cash desk at the accounting date, loads the resulting cash state into accounting,
    ''' then deletes the shift's local database file; the totals returned by LoadSCashStates are not
    ''' used here.
    ''' </summary>
    Private Function CloseShift(accountingDate As GBasic.GBDate) As Boolean
        Dim result As Boolean = GGlobal.MyGSale.GSL.StopCashDesk(accountingDate, True)
        If Not result Then
            Log.Log(Me.GetMessage(ELabel.ERRShiftClosing), True, True)
            Return False
        End If
        MyGSale.GSL.DisconnectSCashState()
        Dim SCashStates As New GSale.GCollectionGSCashState
        ' The collection holds just the current cash state, keyed by its internal reference.
        SCashStates.Add(GGlobal.MyGSale.GSL.SCashState, GGlobal.MyGSale.GSL.SCashState.InternalRef.Value, Nothing, Nothing)
        result = GGlobal.MyGAccount.GA.Init(Me.Company.Code)
        If Not result Then
            Log.Log(Me.GetMessage(ELabel.ERRAccountingInit), True, True)
            Return False
        End If

        Dim TotalDebit As Integer
        Dim CurrencyCode As Integer
        Dim TotalTransfer As Integer
        Dim TotalPaid As Integer
        Dim TotalCredit As Integer
        result = GGlobal.MyGAccount.GA.LoadSCashStates(SCashStates, Me.Company.AutomaticMoreInfoCancel.Value, TotalDebit, TotalCredit, TotalPaid, TotalTransfer, CurrencyCode)
        If Not result Then
            Log.Log(Me.GetMessage(ELabel.ERRShiftLoading), True, True)
            Return False
        End If

        MyGSale.GSL.DisconnectSCashState()
        ' The file name is built from the company, cash desk company, user, cash desk model and
        ' cash desk code, in that order.
        Dim ShiftFileName As String = MyGBasic.GB.GPath & "\Db\" & Me.Company.Code.Value & "\" & _
                 CashDesk.CompanyCode.Value & "-" & Me.User.Value & "-" & Me.CashDeskModel.Value & "-" & CashDesk.Code.Value & ".mdb"
        If MyGBasic.GB.FileIsAccessible(ShiftFileName, False) Then
            Kill(ShiftFileName)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Inserts a sale and its term payment for each ride.
    ''' </summary>
    Private Function AddSales(ByVal b2b As GData.GContractCustomer, ByVal rideViews As GSDControl.GCollectionGRideView, ByVal valPG As GData.GCollectionGPriceGroup, ByRef saleAmount As Decimal) As Boolean
        Dim sOp As New GSale.GSOperation
        Dim ticket As GData.GTicket
        Dim price As GData.GPriceGroup
        Dim payTransaction As New GSale.GSOperation
        Dim ssmi As GSale.GSSaleMoreInfo

        ' The last operation of the shift becomes the current transaction that receives the first
        ' ride's amount.
        If GGlobal.MyGSale.GSL.FindLastOperation(payTransaction) Then
            sOp.TransactionCode = payTransaction.TransactionCode
            sOp.InternalRef = payTransaction.InternalRef
        Else
            ' An empty shift gets a first transaction with ref 1 and code 1, so the first sale
            ' gets ref 2.
            payTransaction.InternalRef = 1
            payTransaction.TransactionCode = 1
            payTransaction.OperationType = GSale.GDeclaration.EOperation.Transaction
            payTransaction.Quantity = 0
            payTransaction.Amount.Value = 0
            payTransaction.Amountlabel.Value = ""
            payTransaction.Voucher.Value = ""
            payTransaction.ContractCustomerCode.Value = b2b.Code.Value
            payTransaction.MakeTransactionLabel(False, False, b2b, Nothing, Nothing, Nothing, Nothing, Nothing)
            GGlobal.MyGSale.GSL.AddNewUpdateSOperation(payTransaction, 1, False)
            sOp.InternalRef = payTransaction.InternalRef
            sOp.TransactionCode = 1
        End If

        saleAmount = 0
        For Each rideView As GSDControl.GRideView In rideViews
            sOp.InternalRef = sOp.InternalRef + 1
            sOp.OperationType = GSale.GDeclaration.EOperation.Sale
            sOp.MainCurrencyCode.Value = MyGData.GD.MainCurrency.Code.Value
            sOp.CurrencyCode.Value = sOp.MainCurrencyCode.Value
            ' A sale is valid for the ride's day only.
            sOp.StartValidityDate.Value = rideView.RideDate
            sOp.EndValidityDate.Value = sOp.StartValidityDate.Value
            sOp.TicketCompanyCode.Value = Me.Company.Code.Value

            ' The ride's sale price group key is resolved to its valorisation group; a missing
            ' mapping aborts the whole customer.
            If valPG.ExistItem(rideView.PriceGroupCompanyCode & "|" & rideView.PriceGroupCode) Then
                price = valPG.Item(rideView.PriceGroupCompanyCode & "|" & rideView.PriceGroupCode)
            Else
                Log.Log(Me.GetMessage(ELabel.ERRNoValPGForSalePG) & rideView.PriceGroupCode & Me.GetMessage(ELabel.EB2B) & b2b.Name.Value, True, True)
                Return False
            End If
            'Price Group

            sOp.PriceGroupCode.Value = price.Code.Value
            'Ticket
            sOp.TicketCode.Value = rideView.TicketCode
            sOp.Usage = rideView.Usage
            ticket = New GData.GTicket
            ' The ticket is found by code and usage within the company.
            If Not GGlobal.MyGData.GD.FindTicketWithoutKey(Me.Company.Code, sOp.TicketCode, sOp.Usage, ticket) Then
                Log.Log(Me.GetMessage(ELabel.ERRNoTicket) & rideView.TicketCode & rideView.Usage.ToString, True, True)
                Return False
            End If
            sOp.TicketMinUnit = ticket.MinUnit
            sOp.TicketLabel.Value = ticket.Label.Value

            sOp.Label.Value = sOp.TicketLabel.Value & " - " & price.Label.Value & " - " & sOp.StartValidityDate.DateFormatString
            'Tax
            Dim taxRate As New GBasic.GBDouble
            ' The tax rate is taken as it stands on the ride date.
            If Not MyGData.GD.FindTaxRate(ticket.Tax_CompanyCode, ticket.TaxCode, sOp.StartValidityDate, taxRate) Then
                Log.Log(Me.GetMessage(ELabel.ERRNoTaxRate) & ticket.TaxCode.Value & " (" & sOp.StartValidityDate.DateFormatString & ")", True, True)
                Return False
            End If
            sOp.TaxRate.Value = taxRate.Value
            'Price
            Dim tVal As New GBasic.GBDouble
            ' The price comes from the valorisation group for this ticket, usage, main currency
            ' and ride date.
            If Not price.FindPriceWithDate(ticket, rideView.Usage, MyGData.GD.MainCurrency.Code, sOp.StartValidityDate, tVal, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRNoPrice) & ticket.Code.Value & ticket.MinUnit.ToString & " [" & price.Code.Value & "]  [" & sOp.StartValidityDate.DateFormatString & "]", True, True)
                Return False
            End If
            sOp.Amount.Value = tVal.Value
            sOp.Quantity = 1
            saleAmount = saleAmount + sOp.Amount.Value
            sOp.TicketPrice.Value = tVal.Value
            sOp.CurrencyAmount.Value = tVal.Value
            ' The control value decoded from the permission id is used both as the control number
            ' and as the first ticket number.
            sOp.NumControlTicket = GetControlNumber(rideView.PermissionId)
            sOp.NumFirstTicket = sOp.NumControlTicket
            sOp.Voucher.Value = rideView.Voucher
            sOp.ContractCustomerCode.Value = b2b.Code.Value
            sOp.Amountlabel.Value = MyGData.GD.MainCurrency.FormatCurr(sOp.Amount.Value)

            If Not GGlobal.MyGSale.GSL.AddNewUpdateSOperation(sOp, 1, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRSaleInsert), True, True)
                Return False
            End If
            ' Up to three extra records are stored with each sale: the card serial number, the
            ' permission id and, only when MakePSNR returns a non-empty text, its result.
            ssmi = New GSale.GSSaleMoreInfo
            ssmi.Code.Value = "CTNUM"
            ssmi.Info.Value = rideView.CardSerialNumber
            ssmi.NumOrder = 1
            ssmi.Quantity = 1
            ssmi.Store.Value = True
            If Not sOp.AddNewSSaleMoreInfo(ssmi, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRSaleMoreInfoInsert), True, True)
                Return False
            End If
            ssmi = New GSale.GSSaleMoreInfo
            ssmi.Code.Value = "UPID"
            ssmi.Info.Value = rideView.PermissionId
            ssmi.NumOrder = 1
            ssmi.Quantity = 1
            ssmi.Store.Value = True
            If Not sOp.AddNewSSaleMoreInfo(ssmi, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRSaleMoreInfoInsert), True, True)
                Return False
            End If
            Dim psrnm As String = MyGSDControl.GGSDC.MakePSNR(rideView.PermissionId, rideView.CardSerialNumber)
            If Not String.IsNullOrEmpty(psrnm) Then
                ssmi = New GSale.GSSaleMoreInfo
                ssmi.Code.Value = "PSRNM"
                ssmi.Info.Value = psrnm
                ssmi.NumOrder = 1
                ssmi.Quantity = 1
                ssmi.Store.Value = True
                If Not sOp.AddNewSSaleMoreInfo(ssmi, False) Then
                    Log.Log(Me.GetMessage(ELabel.ERRSaleMoreInfoInsert), True, True)
                    Return False
                End If
            End If

            'term payment creation
            sOp.InternalRef = sOp.InternalRef + 1
            sOp.OperationType = GSale.GDeclaration.EOperation.Payment
            sOp.PaymentTypeCode.Value = MyGData.GD.GDConfig.TermPayment_Code.Value
            Dim paymentType As New GData.GPaymentType
            If Not MyGData.GD.FindPaymentType(MyGData.GD.GDConfig.TermPayment_CompanyCode, MyGData.GD.GDConfig.TermPayment_Code, paymentType) Then
                Log.Log(Me.GetMessage(ELabel.ERRNoPayment) & MyGData.GD.GDConfig.TermPayment_Code.Value, True, True)
                Return False
            End If
            sOp.Label.Value = Me.GetMessage(ELabel.EPayment) & " " & paymentType.Label.Value
            sOp.PriceGroupCode.Value = ""
            sOp.CurrencyTicketPrice.Value = 0
            sOp.TicketLabel.Value = paymentType.Label.Value
            sOp.Quantity = 0
            ' The payment amount equals the sale price, so each sale is fully paid by the
            ' configured term payment type.
            sOp.Amount.Value = tVal.Value
            sOp.CurrencyAmount.Value = sOp.Amount.Value
            sOp.Amountlabel.Value = MyGData.GD.MainCurrency.FormatCurr(tVal.Value)
            sOp.TaxRate.Value = 0
            sOp.ContractCustomerCode.Value = b2b.Code.Value
            If Not GGlobal.MyGSale.GSL.AddNewUpdateSOperation(sOp, 1, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRPaymentInsert), True, True)
                Return False
            End If

            ' The current transaction takes this ride's amount and a label built with the voucher,
            ' then is written with Update.
            payTransaction.Amount.Value = sOp.Amount.Value
            payTransaction.Amountlabel.Value = sOp.Amountlabel.Value
            payTransaction.ContractCustomerCode.Value = b2b.Code.Value
            payTransaction.MakeTransactionLabel(False, False, b2b, New GBasic.GBString(rideView.Voucher), Nothing, Nothing, Nothing, Nothing)

            If Not payTransaction.Update(True) Then
                Log.Log(Me.GetMessage(ELabel.ERRTransactionUpdate), True, True)
                Return False
            End If
            'Nouvelle Transaction
            payTransaction.InternalRef = sOp.InternalRef + 1
            payTransaction.TransactionCode = sOp.TransactionCode + 1
            payTransaction.OperationType = GSale.GDeclaration.EOperation.Transaction
            payTransaction.Quantity = 0
            payTransaction.Amount.Value = 0
            payTransaction.Amountlabel.Value = ""
            payTransaction.Voucher.Value = ""
            payTransaction.ContractCustomerCode.Value = b2b.Code.Value
            payTransaction.MakeTransactionLabel(False, False, b2b, Nothing, Nothing, Nothing, Nothing, Nothing)
            If Not GGlobal.MyGSale.GSL.AddNewUpdateSOperation(payTransaction, 1, False) Then
                Log.Log(Me.GetMessage(ELabel.ERRTransactionInsert), True, True)
                Return False
            End If
            sOp.TransactionCode = payTransaction.TransactionCode
            sOp.InternalRef = payTransaction.InternalRef
        Next
        Return True
    End Function
    ''' <summary>
    ''' Returns Nothing, after logging, when the company has no sender address, no mail server, or
    ''' no recipients for this outcome; the log file is attached, and the subject text is also used
    ''' as the body.
    ''' </summary>
    Public Function InitMailParam(ByVal AllIsOK As Boolean) As GUI.MSMailParam
        Dim mailParam As New GUI.MSMailParam

        mailParam.MSMail_AttachmentName = GGlobal.Log.GetFilePath
        mailParam.MSMail_DeliveryNotification = False
        mailParam.MSMail_From = Me.Company.Mail.Value
        If String.IsNullOrEmpty(mailParam.MSMail_From) Then
            Log.Log(Me.GetMessage(ELabel.ERRNoSender), True, True)
            Return Nothing
        End If
        Dim subject As String = Me.GetMessage(ELabel.ESubject) & " " & Now.ToShortDateString & " " & Now.ToShortTimeString
        mailParam.MSMail_Message = subject
        mailParam.MSMail_Password = Me.Company.MailServerPwd.Value
        mailParam.MSMail_Port = Me.Company.MailServerPort
        mailParam.MSMail_Server = Me.Company.MailServerName.Value
        If String.IsNullOrEmpty(mailParam.MSMail_Server) Then
            Log.Log(Me.GetMessage(ELabel.ERRNoServer), True, True)
            Return Nothing
        End If

        mailParam.MSMail_SSL = Me.Company.MailSSL.Value
        mailParam.MSMail_Subject = subject
        mailParam.MSMail_ToList = GetMailToList(AllIsOK)
        If String.IsNullOrEmpty(mailParam.MSMail_ToList) Then
            Log.Log(Me.GetMessage(ELabel.ERRNoReceiver), True, True)
            Return Nothing
        End If
        mailParam.MSMail_User = Me.Company.MailServerLogin.Value

        Return mailParam

    End Function
    ''' <summary>
    ''' Joins the mail addresses of the cashiers registered for a success or a failure alert with
    ''' ";". For example, two cashiers give "first;second", and none gives an empty string, which
    ''' InitMailParam treats as an error.
    ''' </summary>
    Private Function GetMailToList(ByVal AllIsOk As Boolean) As String
        Dim toList As String = String.Empty
        Dim AdvertType As GData.GCashier.EMailAdvertType
        If AllIsOk Then
            AdvertType = GData.GCashier.EMailAdvertType.Success
        Else
            AdvertType = GData.GCashier.EMailAdvertType.Failed
        End If
        Dim MailAdvertCashiers As List(Of GData.GCashier) = MyGData.GD.GetCashiersWithRideMailAlert(Me.Company.Code, AdvertType)
        If MailAdvertCashiers Is Nothing OrElse MailAdvertCashiers.Count = 0 Then
            Return toList
        End If
        Dim first As Boolean = True
        For Each cashier As GData.GCashier In MailAdvertCashiers
            If Not first Then
                toList = toList & ";"
            End If
            toList = toList & cashier.Mail.Value
            first = False
        Next
        Return toList
    End Function
End Class
