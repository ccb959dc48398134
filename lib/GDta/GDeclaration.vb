''' <summary>
''' Declarations of the contractor (DTA) web service side.
''' </summary>
Public Module GDeclaration

    ''' <summary>
    ''' The contractor service operation a session (GWSDTAService.ISession.Open) is opened for.
    ''' </summary>
    Public Enum EContractorService
        GetProductCatalog
        GetContractorData
        BookOrders
        CancelItems
        CancelTicketItems
        BlockIdentifications
        UnblockIdentifications
        CheckOrderConsumptionStatus
        CheckOnlineStatus
        GetPermission
        GetPermissions
        BlockPermissions
        UnblockPermissions
        UpdatePermissions
        GetVersion
    End Enum

    ''' <summary>
    ''' The access-control back end behind a session (ISession.ControlType).
    ''' </summary>
    Public Enum EControlType
        DTA
        TicketControl
    End Enum

End Module
