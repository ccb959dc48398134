''' <summary>The members of GClient that the DTA provider (003) fills from a contact.</summary>
Partial Public Class GClient
    Public Sex As New GBasic.GBString
    Public Mailing As New GBasic.GBBoolean
    ''' <summary>True when mail sent to the address came back (address unknown).</summary>
    Public NPAI As New GBasic.GBBoolean
End Class
