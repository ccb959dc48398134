' Members of generated InventoryService message types that 004_GarsaRen's import reads and sets.
Option Strict Off
Option Explicit On

Namespace InventoryService
    Partial Public Class GetContractorRequest
        ''' <summary>
        ''' Holds Nothing until set; XmlSerializer then omits the element rather than sending an
        ''' empty one.
        ''' </summary>
        Public Property ContractorId() As String
    End Class

    Partial Public Class GetContractorResponse
        ''' <summary>
        ''' Nothing when the reply has no contractor element, so check it before reading members.
        ''' </summary>
        Public Property Contractor() As Contractor
    End Class

    Partial Public Class GetCatalogResponse
        Public Property Catalog() As Catalog
    End Class

    Partial Public Class GetCatalogVersionRequest
        Public Property CatalogId() As String
    End Class

    Partial Public Class GetCatalogVersionResponse
        Public Property CatalogVersion() As String
    End Class

    Partial Public Class GetPriceListRequest
        Public Property PriceListId() As String
    End Class

    Partial Public Class GetPriceListResponse
        Public Property PriceList() As PriceList
    End Class

    Partial Public Class CalculatePriceResponse
        ''' <summary>
        ''' Nothing unless the reply carried a calculated price; test before use.
        ''' </summary>
        Public Property CalculatedPrice() As CalculatedPrice
    End Class
End Namespace
