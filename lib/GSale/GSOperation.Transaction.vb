Partial Public Class GSOperation
    Public Label As New GBasic.GBString
    Public Amountlabel As New GBasic.GBString

    ''' <summary>
    ''' Names the transaction: its user and date when asked, the contract customer, the voucher
    ''' (which the transaction then carries), and any other party given.
    ''' </summary>
    Public Sub MakeTransactionLabel(ByVal WithUser As Boolean, ByVal WithDate As Boolean, ByVal ContractCustomer As GData.GContractCustomer, ByVal TransactionVoucher As GBasic.GBString, ByVal ParamArray Others() As Object)
        Dim Parts As New List(Of String)
        If WithUser Then Parts.Add(UserCode.Value)
        If WithDate Then Parts.Add(OperationDate.DateFormatString)
        If ContractCustomer IsNot Nothing Then Parts.Add(Trim(ContractCustomer.Code.Value & " " & ContractCustomer.Name.Value))
        If TransactionVoucher IsNot Nothing Then
            Voucher.Value = TransactionVoucher.Value
            If Voucher.Value <> "" Then Parts.Add(Voucher.Value)
        End If
        For Each Other As Object In Others
            If Other IsNot Nothing Then Parts.Add(Other.ToString())
        Next
        Label.Value = String.Join(" - ", Parts)
    End Sub

    ''' <summary>Writes the operation again under its key.</summary>
    Public Function Update(ByVal GCommit As Boolean) As Boolean
        Return GSLGlobal.Sale.AddNewUpdateSOperation(Me, 1, GCommit)
    End Function

    ''' <summary>
    ''' Adds a more-info token to the operation under a reference of its own (GB.InternalRef), unique
    ''' across operations and days: accounting finds a more-info row by that reference alone.
    ''' </summary>
    Public Function AddNewSSaleMoreInfo(ByVal MoreInfo As GSSaleMoreInfo, ByVal GCommit As Boolean) As Boolean
        MoreInfo.CompanyCode.Value = CompanyCode.Value
        MoreInfo.InternalRef = New GBasic.GBGlobal().GB.InternalRef()
        Return GSLGlobal.Sale.DataBase.Execute("INSERT INTO SSaleMoreInfo (CompanyCode, SCashState_InternalRef, SOperation_InternalRef, Code, InternalRef, Info, Quantity, NumOrder, Store) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)",
            CompanyCode.Value, SCashState_InternalRef.Value, InternalRef, MoreInfo.Code.Value, MoreInfo.InternalRef, MoreInfo.Info.Value, MoreInfo.Quantity, MoreInfo.NumOrder, MoreInfo.Store.Value)
    End Function
End Class
