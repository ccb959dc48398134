''' <summary>
''' Writes one text line per calendar period for each customer that has an Excel follow-up to the
''' batch file, building each line from the export line's columns. Run first initialises the sector
''' object and clears the shared Proxy cache. It then loads the line definition, takes the customers
''' sorted by code and the valid periods sorted by start date, and hands each customer to
''' ExportCustomer. Column values come from GetValue, which draws on customer fields, period fields
''' or follow-up cells read for the period's row. Any failure throws the private FatalException,
''' which Run traces and reports as False.
''' </summary>
Friend Class GWTD3VExcelSheet
    Implements GWTInterface

    ''' <summary>
    ''' Holds one calendar period together with the follow-up row named by its type code. The
    ''' constructor reads StartDate and EndDate through Value, and GetPeriods builds a Period only
    ''' after checking that neither is Nothing.
    ''' </summary>
    Private Class Period
        Public Row As GContractFollowup.RowEnum
        Public StartDate, EndDate As Date
        Public Code As String
        Public Sub New(ByVal source As GPeriod, ByVal followupRow As GContractFollowup.RowEnum)
            Me.Row = followupRow
            Me.StartDate = source.StartDate.Value
            Me.EndDate = source.EndDate.Value
            Me.Code = source.PeriodType_Code.Value
        End Sub
    End Class

    Private GICS As GGICSector

    ''' <summary>
    ''' Returns True only when every customer has been processed; any exception is traced and gives
    ''' False. The Finally block traces the closing message on both paths.
    ''' </summary>
    Public Function Run(ByRef TableExp As GTableExp) As Boolean Implements GWTInterface.Run

        Try

            TableExp.Trace(GGlobal.MMessage.FindMessage(33, 1))
            ' Init must come before GetCustomers and GetPeriods because it clears the Proxy cache
            ' those methods read.
            Init(TableExp)

            Dim Line As GLine = GetLine(TableExp)
            Dim customers As IEnumerable(Of GContractCustomer) = GetCustomers()
            Dim periods As IEnumerable(Of Period) = GetPeriods(TableExp)

            For Each customer As GContractCustomer In customers

                ' A missing follow-up is only a warning: the customer is skipped and the loop
                ' moves to the next one.
                If Not GContractFollowup.ExistFollowUp(customer.Code.Value) Then
                    GGlobal.GGEXPI.Error.InitWithString(String.Format("Suivi Excel non trouvé ({0})", customer.Name.Value),
                                                        GBasic.GDeclaration.EErrorLevel.ERR_Warning, "GWTD3VExcelSheet", "Run", customer.Code.Value, "", 0, "")
                    Line.Trace(GGlobal.ErrMessage)
                Else
                    ExportCustomer(Line, periods, customer)
                End If
            Next

            Return True
        Catch ex As Exception
            TableExp.Trace(ex.ToString())
            Return False
        Finally
            TableExp.Trace(GGlobal.MMessage.FindMessage(33, 5))
        End Try
    End Function

    ''' <summary>
    ''' FromError takes the message currently held in GGlobal.ErrMessage, so the error has to be
    ''' set, by the failing call or by InitWithString, before the exception is thrown.
    ''' </summary>
    Private Class FatalException
        Inherits Exception
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Public Shared Function FromError() As FatalException
            Return New FatalException(GGlobal.ErrMessage())
        End Function

    End Class

    Private Sub ExportCustomer(ByVal Line As GLine, ByVal periods As IEnumerable(Of Period), ByVal customer As GContractCustomer)
        Dim text As New StringBuilder()
        Line.Trace(String.Format("{0} ({1})", customer.Name, customer.Code.Value))

        Dim reader As GContractFollowupReader = New GContractFollowupReader()
        ' One reader is opened per customer and serves every period; the Finally block disposes it
        ' even when a FatalException ends the export.
        Try
            reader.Open(customer)
            For Each currentPeriod In periods
                ' The builder is reused across periods, so it is cleared to keep each output line
                ' limited to the current period's columns.
                text.Clear()
                For Each ColExp As GColExp In Line.ColExpList
                    If ColExp.Visible.Value = False Then Continue For
                    ' Val is overwritten with the computed value for formatting and translation,
                    ' so the configured value is kept here and put back after the column is
                    ' appended.
                    Dim configuredValue As String = ColExp.Val.Value
                    ColExp.Val.Value = GetValue(ColExp.RefInfo_Code, configuredValue, customer, currentPeriod, reader)
                    If Not GGlobal.MColExp.FormatVal(ColExp) Then
                        Throw FatalException.FromError()
                    End If
                    If Not ColExp.Translate() Then
                        Throw FatalException.FromError()
                    End If
                    text.Append(ColExp.Val.Value)
                    ' Without this restore, fixed and separator columns would feed their already
                    ' formatted and translated value back into GetValue on the next period and be
                    ' formatted again.
                    ColExp.Val.Value = configuredValue
                Next
                ' One line is written per customer and period, so 3 customers with follow-ups and
                ' 4 valid periods give 12 lines.
                If Not GGlobal.BatchFile.WriteLine(text.ToString()) Then
                    Throw FatalException.FromError()
                End If
            Next
        Finally
            reader.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Maps the column's reference code to a string. Dates use Date.ToString() in the current
    ''' culture before FormatVal applies the column format. Follow-up amounts are read at the
    ''' period's row and the chosen column.
    ''' </summary>
    Private Function GetValue(ByVal infoCode As GDeclaration.ERefInfoCode, ByVal initialValue As String,
                              ByVal customer As GContractCustomer, ByVal periodInfo As Period, ByVal reader As GContractFollowupReader) As String

        Select Case infoCode
            Case GDeclaration.ERefInfoCode.ERI_CC_Code
                Return customer.Code.Value

            Case GDeclaration.ERefInfoCode.ERI_CC_Name
                Return customer.Name.Value

            Case GDeclaration.ERefInfoCode.ERI_Calendar_Period_Code
                Return periodInfo.Code

            Case GDeclaration.ERefInfoCode.ERI_Calendar_Period_Start
                Return periodInfo.StartDate.ToString()

            Case GDeclaration.ERefInfoCode.ERI_Calendar_Period_End
                Return periodInfo.EndDate.ToString()

            Case GDeclaration.ERefInfoCode.ERI_D3V_TotalDiscount
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.TotalDiscount)

            Case GDeclaration.ERefInfoCode.ERI_D3V_TotalDiscountCompany
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.TotalDiscountCompany)

            Case GDeclaration.ERefInfoCode.ERI_D3V_TotalDiscount3V
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.TotalDiscount3V)

            Case GDeclaration.ERefInfoCode.ERI_D3V_DiscountCompanyIndiv
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.DiscountCompanyIndiv)

            Case GDeclaration.ERefInfoCode.ERI_D3V_DiscountCompanyGroup
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.DiscountCompanyGroup)

            Case GDeclaration.ERefInfoCode.ERI_D3V_Discount3VIndiv
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.Discount3VIndiv)

            Case GDeclaration.ERefInfoCode.ERI_D3V_Discount3VGroup
                Return reader.Read(periodInfo.Row, GContractFollowup.ColumnEnum.Discount3VGroup)

            ' Constant and separator columns return the configured value unchanged.
            Case GDeclaration.ERefInfoCode.ERIFixedDate, GDeclaration.ERefInfoCode.ERIFixedNumber,
                GDeclaration.ERefInfoCode.ERIFixedText, GDeclaration.ERefInfoCode.ERISeparator
                Return initialValue

            ' Any other reference code is fatal. The error is set at ERR_Fatal level first so
            ' FromError picks up its message.
            Case Else
                GGlobal.GGEXPI.Error.InitWithString(GGlobal.MMsg.GetGlobalErrMessage(
                                                    GDeclaration.ERunGlobalErrMsg.ERGEMFieldNotValid),
                                                    GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GWTD3VExcelSheet", "Run", GGlobal.MMessage.FindMessage(0, infoCode), "", 0, "")
                Throw FatalException.FromError()
        End Select
    End Function

    ''' <summary>
    ''' Sorts the cached customers by code in ascending order. A cache with no customer list ends
    ''' the export through FatalException.
    ''' </summary>
    Private Shared Function GetCustomers() As GContractCustomer()
        If Proxy.Instance.Customers Is Nothing Then Throw FatalException.FromError()
        Dim sortedCustomers = From cc In Proxy.Instance.Customers.ToArray() Order By cc.Code.Value
        Return sortedCustomers.ToArray()
    End Function

    ''' <summary>
    ''' Keeps only periods that have both dates and whose type code parses as a RowEnum name. Every
    ''' rejected period is traced as a warning rather than stopping the export.
    ''' </summary>
    Private Shared Function GetPeriods(ByVal TableExp As GTableExp) As Period()
        If Proxy.Instance.Periods Is Nothing Then Throw FatalException.FromError()
        Dim periods As New List(Of Period)
        For Each calendarPeriod As GPeriod In Proxy.Instance.Periods
            If calendarPeriod.StartDate Is Nothing OrElse calendarPeriod.EndDate Is Nothing Then
                GGlobal.GGEXPI.Error.InitWithString(String.Format("La période {0} du calendrier n'est pas valide", calendarPeriod.PeriodType_Code.Value),
                                                        GBasic.GDeclaration.EErrorLevel.ERR_Warning, "GWTD3VExcelSheet", "GetPeriods", calendarPeriod.PeriodType_Code.Value, "", 0, "")
                TableExp.Trace(GGlobal.ErrMessage)
                Continue For
            End If

            Dim followupRow As GContractFollowup.RowEnum
            ' Enum.TryParse with this overload matches names case-sensitively, so a code that
            ' differs only in case from a RowEnum name is rejected.
            If Not [Enum].TryParse(calendarPeriod.PeriodType_Code.Value, followupRow) Then
                GGlobal.GGEXPI.Error.InitWithString(String.Format("La période {0} du calendrier n'existe pas dans le suivi", calendarPeriod.PeriodType_Code.Value),
                                                        GBasic.GDeclaration.EErrorLevel.ERR_Warning, "GWTD3VExcelSheet", "GetPeriods", calendarPeriod.PeriodType_Code.Value, "", 0, "")
                TableExp.Trace(GGlobal.ErrMessage)
                Continue For
            End If

            periods.Add(New Period(calendarPeriod, followupRow))
        Next

        ' OrderBy is stable, so periods with the same start date keep their calendar order.
        Return periods.OrderBy(Function(p) p.StartDate).ToArray()
    End Function

    Private Sub Init(ByVal TableExp As GTableExp)
        GICS = New GGICSector()
        ' A failed sector initialisation for the company stops the export before any customer is
        ' read.
        If Not GICS.Init(TableExp.CompanyCode) Then
            Throw FatalException.FromError()
        End If
        Proxy.Instance.Clear()
    End Sub

    ''' <summary>
    ''' Loads the line definition for the company and line code, then all of its columns. Failure at
    ''' either step is fatal.
    ''' </summary>
    Private Function GetLine(ByVal TableExp As GTableExp) As GLine
        Dim Line As New GLine
        If Not Line.Find(TableExp.CompanyCode, TableExp.Line_Code) Then
            Throw FatalException.FromError()
        End If
        If Not Line.GetAllColExp() Then
            Throw FatalException.FromError()
        End If
        Return Line
    End Function

    ''' <summary>
    ''' Turns every optional feature off whatever TypeExp is, because ExportCustomer composes and
    ''' writes each line itself.
    ''' </summary>
    Public Function GetCapabilities(ByVal TypeExp As GDeclaration.EExportType) As GExportCapabilities Implements GWTInterface.GetCapabilities
        Dim Capabilities As GExportCapabilities = New GExportCapabilities
        With Capabilities
            .Operation = False
            .LateFunction = False
            .EarlyFunction = False
            .Balancing = False
            .Filtering = False
            .LineHeaderWriting = False
            .SectionTagWriting = False
            .Sorting = False
            .ZeroFiltering = False
            .EmptyFiltering = False
        End With
        Return Capabilities
    End Function

End Class
