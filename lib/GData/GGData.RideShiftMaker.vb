Partial Public Class GGData
    ''' <summary>
    ''' One instance is kept for the life of this GGData, and the property below rebinds it on each
    ''' read.
    ''' </summary>
    Private ReadOnly RideContracts As New GDCRide.GGDCRide

    ''' <summary>The ride contracts of the main data base.</summary>
    Public ReadOnly Property GDCRide() As GDCRide.GGDCRide
        Get
            ' Reassigned on every access so the contracts use whatever connection DataBase holds
            ' at that moment, even after the data base has been reopened.
            RideContracts.Connection = DataBase.Connection
            Return RideContracts
        End Get
    End Property

    ''' <summary>
    ''' Always returns True. The list is empty when the company has no contract customers, and is
    ''' sorted by Code otherwise.
    ''' </summary>
    Public Function FindAllContractCustomer(ByVal CompanyCode As GBasic.GBString, ByRef ContractCustomers As List(Of GContractCustomer)) As Boolean
        ContractCustomers = ReadAll(Of GContractCustomer)("SELECT * FROM ContractCustomer WHERE CompanyCode=@p0 ORDER BY Code", CompanyCode.Value)
        Return True
    End Function

    Public Function FindPriceGroup(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef PriceGroup As GPriceGroup) As Boolean
        Return FindRow(PriceGroup, "SELECT * FROM PriceGroup WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    ''' <summary>The ticket of a code and usage (its minimum unit), without its full key.</summary>
    Public Function FindTicketWithoutKey(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByVal Usage As Integer, ByRef Ticket As GTicket) As Boolean
        ' Matches the Usage column of the Ticket table directly, whereas GDataProxy's key look-up
        ' compares its usage with MinUnit.
        Return FindRow(Ticket, "SELECT * FROM Ticket WHERE CompanyCode=@p0 AND Code=@p1 AND Usage=@p2", CompanyCode.Value, Code.Value, Usage)
    End Function

    ''' <summary>The rate of a tax on ADate.</summary>
    Public Function FindTaxRate(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByVal ADate As GBasic.GBDate, ByRef Rate As GBasic.GBDouble) As Boolean
        ' date() drops the time parts, so the period's StartDate and EndDate days both count. A
        ' period ending on ADate's day still matches when ADate carries a later time.
        Dim Rows = DataBase.Query("SELECT Rate FROM TaxPeriod WHERE CompanyCode=@p0 AND Tax_Code=@p1 AND date(StartDate)<=date(@p2) AND date(EndDate)>=date(@p2)", CompanyCode.Value, Code.Value, ADate.Value)
        ' Rate is left unchanged when no period covers the date. When periods overlap, the first
        ' row returned is taken.
        If Rows.Count = 0 Then Return False
        Rate.Value = Convert.ToDouble(Rows(0)("Rate"))
        Return True
    End Function

    Public Function FindPaymentType(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef PaymentType As GPaymentType) As Boolean
        Return FindRow(PaymentType, "SELECT * FROM PaymentType WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    ''' <summary>The company's cash desk registered with this computer's lock key.</summary>
    Public Function FindCashDeskWithLockKey(ByVal CompanyCode As GBasic.GBString, ByVal LockKey As GBasic.GBString, ByRef CashDesk As GCashDesk) As Boolean
        Return FindRow(CashDesk, "SELECT * FROM CashDesk WHERE CompanyCode=@p0 AND LockKey=@p1", CompanyCode.Value, LockKey.Value)
    End Function

    ''' <summary>The company's cashiers whose ride mail alert is AllTime or the given type, by code.</summary>
    Public Function GetCashiersWithRideMailAlert(ByVal CompanyCode As GBasic.GBString, ByVal AdvertType As GCashier.EMailAdvertType) As List(Of GCashier)
        ' AllTime cashiers are always included alongside the given type. If AdvertType is itself
        ' AllTime, the IN list just repeats that value.
        Return ReadAll(Of GCashier)("SELECT * FROM Cashier WHERE CompanyCode=@p0 AND RideMailAlert IN (@p1, @p2) ORDER BY Code", CompanyCode.Value, CInt(GCashier.EMailAdvertType.AllTime), CInt(AdvertType))
    End Function
End Class
