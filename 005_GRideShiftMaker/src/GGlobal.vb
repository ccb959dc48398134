''' <summary>
''' The ride shift maker's globals (settings, log and the libraries it works with) and its start:
''' GRideShiftMaker.exe AccountingDate [StartDate] bills the contract customers' rides into a
''' cash-desk shift, closes it into accounting and mails the log.
''' </summary>
Public Module GGlobal
    Public Config As GBasic.GConfig
    Public Log As GBasic.GLogFile
    Public MyGBasic As New GBasic.GBGlobal
    Public MyGData As New GData.GDGlobal
    Public MyGSale As New GSale.GSLGlobal
    Public MyGSDControl As New GSDControl.GSDGlobal
    Public MyGInvoicing As New GInvoicing.GIGlobal
    Public MyGICRide As New GICRide.GGICRide
    Public MyGAccount As New GAccount.GAGlobal

    ''' <summary>
    ''' Dates as the machine's culture writes them; no start date (or "-") keeps each customer's
    ''' follow-up date. Exit code 0 when all went well.
    ''' </summary>
    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 1 Then
            Console.Error.WriteLine("GRideShiftMaker AccountingDate [StartDate]")
            Return 2
        End If
        Dim AccountingDate As New GBasic.GBDate(Date.Parse(Args(0)))
        Dim StartDate As New GBasic.GBDate
        If Args.Length > 1 AndAlso Args(1) <> "-" Then StartDate.Value = Date.Parse(Args(1))
        ' The access control in use, unless one was handed in: DALTALIN's (the rides come from its
        ' GetRideForInvoicing).
        If GSDControl.GAccessControl.CurrentAccessControl Is Nothing Then GSDControl.GAccessControl.CurrentAccessControl = New DALTALIN.GAccessControlDTA
        Dim Maker As New GGRideShiftMaker
        If Not Maker.Init() Then
            Console.Error.WriteLine("Init failed")
            Return 1
        End If
        Log.Log(Maker.GetMessage(GGRideShiftMaker.ELabel.EStart), True, True)
        Dim AllIsOK As Boolean
        Try
            AllIsOK = Maker.CheckIfAllIsOK() AndAlso Maker.MakeShifts(AccountingDate, StartDate)
        Catch ex As Exception
            Log.Log(ex.ToString(), True, True)
        End Try
        Log.Log(Maker.GetMessage(GGRideShiftMaker.ELabel.EEnd), True, True)
        Console.WriteLine(IO.File.ReadAllText(Log.GetFilePath()))
        Dim Mail As GUI.MSMailParam = Maker.InitMailParam(AllIsOK)
        If Mail IsNot Nothing AndAlso GUI.GGUI.SendToEMail(Mail) Then Console.WriteLine("Mail sent to " & Mail.MSMail_ToList)
        Return If(AllIsOK, 0, 1)
    End Function
End Module
