''' <summary>
''' The company's contract customers and calendar periods, read from the main data base once
''' and kept until Clear. A list that can't be read is Nothing.
''' </summary>
Friend Class Proxy
    Public Shared ReadOnly Instance As New Proxy
    Private mCustomers As List(Of GData.GContractCustomer)
    Private mPeriods As List(Of GData.GPeriod)

    Public ReadOnly Property Customers() As List(Of GData.GContractCustomer)
        Get
            If mCustomers Is Nothing Then mCustomers = Read(Function() GDataGDGlobal_definst.GD.GetContractCustomers(GGlobal.GGEXPI.Company.Code))
            Return mCustomers
        End Get
    End Property

    Public ReadOnly Property Periods() As List(Of GData.GPeriod)
        Get
            If mPeriods Is Nothing Then mPeriods = Read(Function() GDataGDGlobal_definst.GD.GetCalendarPeriods(GGlobal.GGEXPI.Company.Code))
            Return mPeriods
        End Get
    End Property

    Private Shared Function Read(Of T)(ByVal Reader As Func(Of T)) As T
        Try
            Return Reader()
        Catch ex As Exception
            GGlobal.GGEXPI.Error.InitWithString(ex.Message, GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "Proxy", "Read")
            Return Nothing
        End Try
    End Function

    Public Sub Clear()
        mCustomers = Nothing
        mPeriods = Nothing
    End Sub
End Class
