''' <summary>The external reference of an information list item (its DTA value), for the DTA provider (003).</summary>
Partial Public Class GInfoListItem
    Public ExternalRef As New GBasic.GBString
End Class
