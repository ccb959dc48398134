''' <summary>The mail alerts of one user for one export batch (a MailConfig row).</summary>
Friend Class GMailConfig
    Public CompanyCode As New GBasic.GBString
    Public BatchCode As New GBasic.GBString
    Public UserCode As New GBasic.GBString
    Public SummaryFileAlertContext As GData.GCashier.EMailAdvertType
    Public ResultFileAlertContext As GData.GCashier.EMailAdvertType
End Class
