''' <summary>
''' A caller of the contractor service: points LorvaNor.ContractorService at the Url given, sends the
''' authentication header given, runs one call and prints what the service answered as XML.
'''   LorvaNor.Example.exe URL CONTRACTORID USER PASSWORD CALL [ARGS...]
''' </summary>
Module Program
    ''' <summary>
    ''' Printed to standard error both when fewer than five arguments are given and when [Call]
    ''' returns Nothing. A "-" in the GetPermissions line skips that argument, and "valid" as the
    ''' fourth one asks for valid permissions only.
    ''' </summary>
    Private Const Usage As String = "usage: LorvaNor.Example.exe URL CONTRACTORID USER PASSWORD CALL [ARGS...]" & vbLf &
        "  GetProductCatalog | GetContractorData | GetVersion | CheckOnlineStatus" & vbLf &
        "  BookOrders PRODUCTID QUANTITY [DAYS [VALIDFROM]]" & vbLf &
        "  CancelItems ORDERID ITEMID | CancelTicketItems ORDERID TICKETITEMID" & vbLf &
        "  BlockIdentifications BARCODE | UnblockIdentifications BARCODE" & vbLf &
        "  BlockPermissions SERIAL... | UnblockPermissions SERIAL... | UpdatePermissions SERIAL DISPLAYTEXT" & vbLf &
        "  GetPermission SERIAL | GetPermissions BARCODE|- [FROM|- [TO|- [valid]]] | CheckOrderConsumptionStatus SERIAL..." & vbLf &
        "  Pass SERIAL ACCESSLOCATIONID (the stand-in turnstile, ContractorSystem.ContractorGate)"

    ''' <summary>
    ''' Exit codes: 2 for a usage error, 1 for a caught network, SOAP, missing-argument or parse
    ''' failure, and 0 after the answer is printed. Example: "URL 4711 u p GetPermission" with no
    ''' serial makes a(0) throw IndexOutOfRangeException, so Main prints its message and returns 1.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        If args.Length < 5 Then
            Console.Error.WriteLine(Usage)
            Return 2
        End If
        ' The first four arguments set up the proxy before any call is made, and args(4) names the
        ' call.
        Dim service As New ContractorService()
        service.Url = args(0)
        service.AuthenticationHeaderValue = New AuthenticationHeader With {.ContractorId = args(1), .UserName = args(2), .Password = args(3)}
        ' Only the arguments after the call name reach [Call], so a(0) is the sixth command-line
        ' argument. With exactly five arguments, a is empty.
        Dim a As String() = args.Skip(5).ToArray()
        Dim result As Object
        Try
            ' Only the four exception types in the filter become exit code 1; any other exception
            ' leaves Main.
            result = [Call](service, args(4), a)
        Catch ex As Exception When TypeOf ex Is Net.WebException OrElse TypeOf ex Is Web.Services.Protocols.SoapException OrElse TypeOf ex Is IndexOutOfRangeException OrElse TypeOf ex Is FormatException
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
        ' An unrecognised call name comes back as Nothing and is treated as a usage error. A
        ' service call that itself answers Nothing also ends up here.
        If result Is Nothing Then
            Console.Error.WriteLine(Usage)
            Return 2
        End If
        Dim w As New IO.StringWriter()
        ' The serializer is built from the runtime type, so a Boolean from Pass or an array from
        ' BlockPermissions is written as that type.
        Call New XmlSerializer(result.GetType()).Serialize(w, result)
        Console.WriteLine(w.ToString())
        Return 0
    End Function

    ''' <summary>
    ''' Every barcode given on the command line is sent with the Code 39 symbology.
    ''' </summary>
    Private Function Barcode(ByVal code As String) As Identification
        Return New BarcodeIdentification With {.Code = code, .Symbology = BarcodeSymbologyEnum.Code_39}
    End Function

    Private Function [Call](ByVal s As ContractorService, ByVal name As String, ByVal a As String()) As Object
        Select Case name
            Case "GetProductCatalog" : Return s.GetProductCatalog()
            Case "GetContractorData" : Return s.GetContractorData()
            Case "GetVersion" : Return s.GetVersion()
            Case "CheckOnlineStatus" : Return s.CheckOnlineStatus()
            Case "BookOrders"
                ' PRODUCTID and QUANTITY are required, and DAYS becomes a Value counted in days.
                ' Example: "BookOrders DAY 2 3 2031-03-01" gives quantity 2, a value of 3 days,
                ' and a valid-from date of 1 March 2031.
                Dim item As New TicketOrderItem With {.ProductId = a(0), .Quantity = ULong.Parse(a(1))}
                If a.Length > 2 Then item.Value = New Value With {.Amount = Decimal.Parse(a(2)), .Unit = ValueUnitEnum.Day}
                ' Both statements after the colon belong to the single-line If. The Specified flag
                ' must be set together with the date, or XmlSerializer leaves ValidFrom out.
                If a.Length > 3 Then item.ValidFrom = Date.Parse(a(3)) : item.ValidFromSpecified = True
                ' Wraps the item in one order inside one OrderInformation, so the answer holds one
                ' confirmation.
                Return s.BookOrders(New OrderInformation() {New OrderInformation With {.Order = New Order With {.OrderItems = New OrderItem() {item}}}})
            Case "CancelItems" : Return s.CancelItems(New ItemIdentifier() {New ItemIdentifier With {.OrderId = a(0), .ItemId = a(1)}})
            Case "CancelTicketItems" : Return s.CancelTicketItems(New TicketItemIdentifier() {New TicketItemIdentifier With {.OrderId = a(0), .TicketItemId = a(1)}})
            Case "BlockIdentifications"
                ' The reason is always User, and no blocking start date is sent.
                Return s.BlockIdentifications(New BlockIdentificationCallItem() {New BlockIdentificationCallItem With {.Identification = Barcode(a(0)), .BlockingReason = BlockingReasonEnum.User}})
            Case "UnblockIdentifications" : Return s.UnblockIdentifications(New Identification() {Barcode(a(0))})
            Case "BlockPermissions"
                ' Builds one call item per serial given. BlockingReasonSpecified is set so the
                ' User reason is actually serialized.
                Return s.BlockPermissions(a.Select(Function(x) New BlockPermissionCallItem With {.PermissionSerialNumber = x, .BlockingReason = BlockingReasonEnum.User, .BlockingReasonSpecified = True}).ToArray())
            Case "UnblockPermissions" : Return s.UnblockPermissions(a)
            Case "UpdatePermissions" : Return s.UpdatePermissions(New UpdatePermissionCallItem() {New UpdatePermissionCallItem With {.PermissionSerialNumber = a(0), .NewDisplayText = a(1)}})
            Case "GetPermission" : Return s.GetPermission(a(0))
            Case "GetPermissions"
                ' given(i) is True only when argument i exists and is not "-". Example:
                ' "GetPermissions - 2032-05-10" sends no identification, a from-date flagged as
                ' specified, MinValue with False for the to-date, and False for valid-only.
                Dim given As Func(Of Integer, Boolean) = Function(i) a.Length > i AndAlso a(i) <> "-"
                Return s.GetPermissions(If(given(0), Barcode(a(0)), Nothing), If(given(1), Date.Parse(a(1)), Date.MinValue), given(1),
                                        If(given(2), Date.Parse(a(2)), Date.MinValue), given(2), a.Length > 3 AndAlso a(3) = "valid")
            Case "CheckOrderConsumptionStatus"
                Return s.CheckOrderConsumptionStatus(a.Select(Function(x) New ConsumptionIdentifier With {.PermissionSerialNumber = x}).ToArray())
            ' Uses only the proxy's Url and goes through ContractorSystem.ContractorGate rather
            ' than a proxy method.
            Case "Pass" : Return New ContractorSystem.ContractorGate(s.Url).PassGate(a(0), a(1))
        End Select
        Return Nothing
    End Function
End Module
