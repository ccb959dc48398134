' Stand-in data of the DTA services (see DtaCatalogData.vb): one catalogue, its version and its prices.
Imports DALTALIN

Public Class DtaCatalogEntry
    Public Info As InventoryService.CatalogInfo
    Public Version As String
    Public Catalog As InventoryService.Catalog
    Public Prices As DtaPrice()
End Class
