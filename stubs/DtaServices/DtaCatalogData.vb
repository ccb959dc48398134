' Stand-in data of the DTA services (see DTAInventoryServiceInterfacePort.Catalog.vb): what DtaCatalog.xml
' holds - the sale channels and points of sale of the sales configuration, the contractor, and each
' catalogue with its version and the prices its products cost.
Imports DALTALIN

Public Class DtaCatalogData
    Public SaleChannels As SalesConfigurationService.NamedClient()
    Public PointOfSales As SalesConfigurationService.PointOfSale()
    Public PaymentTypes As PaymentConfigurationService.PaymentType()
    Public Contractor As InventoryService.Contractor
    Public Catalogs As DtaCatalogEntry()

    Private Shared cache As DtaCatalogData

    ''' <summary>The file DTA_CATALOG names, else DtaCatalog.xml beside the served assemblies, read once.</summary>
    Public Shared Function Load() As DtaCatalogData
        If cache Is Nothing Then
            Using s As IO.Stream = IO.File.OpenRead(IO.Path.Combine(Web.HttpRuntime.BinDirectory, If(Environment.GetEnvironmentVariable("DTA_CATALOG"), "DtaCatalog.xml")))
                cache = CType(New XmlSerializer(GetType(DtaCatalogData)).Deserialize(s), DtaCatalogData)
            End Using
        End If
        Return cache
    End Function

    Public Function Find(ByVal catalogId As String) As DtaCatalogEntry
        Dim entry As DtaCatalogEntry = Catalogs.FirstOrDefault(Function(c) c.Info.CatalogId = catalogId)
        If entry Is Nothing Then Throw New SoapException("Unknown catalogue " & catalogId, SoapException.ClientFaultCode)
        Return entry
    End Function
End Class
