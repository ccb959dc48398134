''' <summary>
''' Where the ride shift maker stopped for a contract customer: the day its next run starts.
''' </summary>
Public Class GShiftMakerFollowUp
    Public CompanyCode As New GBasic.GBString
    Public ContractCustomer_Code As New GBasic.GBString
    Public LastShiftDate As New GBasic.GBDate
    Private Exists As Boolean

    ''' <summary>Reads the customer's follow-up; one not yet saved is blank (ExistInDB False).</summary>
    Public Function Init(ByVal CompanyCode As GBasic.GBString, ByVal ContractCustomerCode As GBasic.GBString) As Boolean
        Me.CompanyCode.Value = CompanyCode.Value
        ContractCustomer_Code.Value = ContractCustomerCode.Value
        Dim Rows = GIDataBase.Query(Of GShiftMakerFollowUp)("SELECT * FROM ShiftMakerFollowUp WHERE CompanyCode=@p0 AND ContractCustomer_Code=@p1", CompanyCode.Value, ContractCustomerCode.Value)
        Exists = Rows.Count > 0
        If Exists Then LastShiftDate.Value = Rows(0).LastShiftDate.Value Else LastShiftDate.SetDateNull()
        Return True
    End Function

    Public ReadOnly Property ExistInDB() As Boolean
        Get
            Return Exists
        End Get
    End Property

    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        Exists = GIDataBase.Insert("ShiftMakerFollowUp", Me)
        Return Exists
    End Function

    Public Function Update(ByVal GCommit As Boolean) As Boolean
        Return GIDataBase.Execute("UPDATE ShiftMakerFollowUp SET LastShiftDate=@p0 WHERE CompanyCode=@p1 AND ContractCustomer_Code=@p2", LastShiftDate.Value, CompanyCode.Value, ContractCustomer_Code.Value)
    End Function
End Class
