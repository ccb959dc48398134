''' <summary>
''' An incident recorded on a till session; its Signature certifies the other fields.
''' </summary>
Public Class GCashStateIncident
    Public CompanyCode As New GBasic.GBString
    Public SCashState_InternalRef As New GBasic.GBString
    Public CreationDate As New GBasic.GBDate
    Public Label As New GBasic.GBString
    Public Signature As New GBasic.GBString

    ''' <summary>
    ''' True when Signature verifies over company, session, creation date and label.
    ''' </summary>
    Public Function IsCertified() As Boolean
        Dim Data As String = CompanyCode.Value & ";" & SCashState_InternalRef.Value & ";" & CreationDate.Value.ToString("yyyyMMddHHmmss") & ";" & Label.Value
        IsCertified = GBasic.HashSign.Verify(System.Text.Encoding.UTF8.GetBytes(Data), Signature.Value)
    End Function
End Class
