''' <summary>The member of GAccessControlDTA that 004_GarsaRen's import calls: the sale channel of a name.</summary>
Partial Public Class GAccessControlDTA
    ''' <summary>The named client (sale channel) of that name, Nothing when the service knows none.</summary>
    Public Shared Function GetSaleChannelByName(ByVal name As String) As SalesConfigurationService.NamedClient
        Dim clients() As SalesConfigurationService.NamedClient = GetSalesConfigurationService().GetNamedClients(New SalesConfigurationService.GetNamedClientsRequest With {.Name = name})
        If clients Is Nothing Then Return Nothing
        Return clients.FirstOrDefault(Function(c) c.Name.Equals(name, StringComparison.InvariantCultureIgnoreCase))
    End Function
End Class
