' Converts orders from the sales service into local order and order item objects, resolving
' clients, tickets, price groups and extra-info entries through the data proxy. GOrder.Init builds
' one GOrderItem per top-level item. Each GOrderItem constructor first calls InitOperation to fill
' its Operation from the item's price, ticket and ticket items. It then adds attributes per unit
' and recursively builds nested and package sub-items as linked operations. Sub-item quantities
' and amounts are recomputed after construction and scaled by the parent quantity, so a sub-item's
' final values depend on its parent.
Imports DALTALIN.SalesService

Public Class GOrder
    Public Id As String
    Public TotalPrice As Double
    Public Client As GGCLient.GClient
    Public OrderItems As New List(Of GOrderItem)
    Public ErrorCode As GetOrderError

    ''' <summary>
    ''' A missing order sets ErrorCode to ErrNoExist and leaves every other field at its default; a
    ''' present order does not touch ErrorCode here.
    ''' </summary>
    Public Sub Init(ByVal CompanyCode As String, ByVal DTAOrder As DALTALIN.SalesService.Order)
        If DTAOrder Is Nothing Then
            ErrorCode = GetOrderError.ErrNoExist
            Exit Sub
        End If
        With DTAOrder
            Id = .Id
            ' The total is the gross amount; a Nothing OrderItems array leaves the list empty.
            TotalPrice = .TotalPrice.AmountGross
            If .OrderItems IsNot Nothing AndAlso .OrderItems.Length > 0 Then
                For Each DTAOrderItem As DALTALIN.SalesService.OrderItem In .OrderItems
                    Dim OrderItem As GOrderItem = New GOrderItem(CompanyCode, DTAOrderItem)
                    OrderItems.Add(OrderItem)
                Next
            End If
            If Not String.IsNullOrEmpty(DTAOrder.ContactId) Then
                Client = GDataProxy.GetClient(CompanyCode, DTAOrder.ContactId)
            Else
                Client = Nothing
            End If
        End With
    End Sub


End Class

Public Class GOrderItem

    Public Id As String
    Public Client As GGCLient.GClient
    ''' <summary>
    ''' Created together with the item, so Operation exists even when the constructor receives no
    ''' sales item. The parent constructor relies on this when it sets a sub-item's link quantity.
    ''' </summary>
    Public Operation As New GGCLient.GSOOrder
    Public Attributes As List(Of GGCLient.GSMIOrder)
    Public LinkedOperations As List(Of GOrderItem)
    Public PhotoPath As String
    'Copia dal DTA del OrderItem
    Public TicketItems As List(Of GDevice.GTicketItem)

    Private _priceGroup As GData.GPriceGroup = Nothing
    Public Property PriceGroup() As GData.GPriceGroup
        Get
            Return _priceGroup
        End Get
        Set(ByVal value As GData.GPriceGroup)
            _priceGroup = value
        End Set
    End Property

    Private _ticket As GData.GTicket = Nothing
    Public Property Ticket() As GData.GTicket
        Get
            Return _ticket
        End Get
        Set(ByVal value As GData.GTicket)
            _ticket = value
        End Set
    End Property

    Public BarcodeIds() As GBarcodeId

    ''' <summary>
    ''' Reads Operation.TicketUsage, which InitOperation fills from the ticket's MinUnit.
    ''' </summary>
    Public ReadOnly Property TicketUsage() As Short
        Get
            Return Operation.TicketUsage
        End Get
    End Property

    Public DtaUnitPrice As DALTALIN.SalesService.Price

    Public Sub New()
    End Sub

    Public Sub New(ByVal CompanyCode As String, ByVal DTAOrderItem As DALTALIN.SalesService.OrderItem)

        ' Stays zero for top-level items; a parent overwrites it with the sub-item's own quantity
        ' after construction.
        Operation.LinkQuantity = 0
        If DTAOrderItem IsNot Nothing Then
            Me.DtaUnitPrice = DTAOrderItem.UnitPrice
            Attributes = Nothing
            Id = DTAOrderItem.Id
            If Not String.IsNullOrEmpty(DTAOrderItem.ContactId) Then
                Client = GDataProxy.GetClient(CompanyCode, DTAOrderItem.ContactId, PhotoPath)
            Else
                Client = Nothing
            End If

            'Inizializzaione generale Operation
            InitOperation(CompanyCode, DTAOrderItem)
            ' Runs after InitOperation, which may already have cut Quantity to the count of kept
            ' ticket items and filled Attributes with ticket-item entries. Each item-level
            ' attribute is added once per unit, numbered by that unit. For example, quantity 3 and
            ' two attributes with existing extra info give six entries numbered 1, 1, 2, 2, 3, 3.
            ' Attributes with no matching extra info are dropped.
            If DTAOrderItem.Attributes IsNot Nothing AndAlso DTAOrderItem.Attributes.Length > 0 Then
                For Index_op As Short = 1 To Operation.Quantity
                    If Attributes Is Nothing Then
                        Attributes = New List(Of GGCLient.GSMIOrder)
                    End If
                    For Each DTAAttribute As DALTALIN.SalesService.Attribute In DTAOrderItem.Attributes
                        Dim LMIOrder As GGCLient.GSMIOrder = GetMIOrder(CompanyCode, DTAAttribute, Index_op)
                        If (LMIOrder IsNot Nothing) Then
                            Attributes.Add(LMIOrder)
                        End If
                    Next
                Next
            End If
            If DTAOrderItem.OrderItems IsNot Nothing AndAlso DTAOrderItem.OrderItems.Length > 0 Then
                LinkedOperations = New List(Of GOrderItem)
                For Each DtaSubItem As DALTALIN.SalesService.OrderItem In DTAOrderItem.OrderItems
                    ' Nested items are built recursively, so each runs its own InitOperation and
                    ' may carry its own linked operations.
                    Dim SubOrderItem As GOrderItem = New GOrderItem(CompanyCode, DtaSubItem)
                    SubOrderItem.Operation.LinkQuantity = DtaSubItem.Quantity
                    ' The quantity is rescaled only when InitOperation left it equal to the
                    ' sub-item's own quantity. If there are ticket items, it takes their count.
                    ' Otherwise it becomes the sub quantity times the parent quantity, so 3 per
                    ' unit with a parent quantity of 2 gives 6. A quantity already changed by
                    ' ticket items is kept.
                    If SubOrderItem.Operation.Quantity = DtaSubItem.Quantity Then
                        If SubOrderItem.TicketItems IsNot Nothing AndAlso SubOrderItem.TicketItems.Count > 0 Then
                            SubOrderItem.Operation.Quantity = SubOrderItem.TicketItems.Count
                        Else
                            SubOrderItem.Operation.Quantity = DtaSubItem.Quantity * DTAOrderItem.Quantity
                        End If
                    End If
                    ' Replaces the amount InitOperation computed by pricing the final quantity at
                    ' the sub-item's gross unit price: 6 units at 2.50 give 15.
                    If DtaSubItem.UnitPrice IsNot Nothing Then SubOrderItem.Operation.Amount.Value = CType(DtaSubItem.UnitPrice.AmountGross * SubOrderItem.Operation.Quantity, Double)
                    LinkedOperations.Add(SubOrderItem)
                Next
            Else
                LinkedOperations = Nothing
            End If

            If TypeOf DTAOrderItem Is DALTALIN.SalesService.PackageOrderItem Then
                Dim LPackageOrderItem As DALTALIN.SalesService.PackageOrderItem = CType(DTAOrderItem, DALTALIN.SalesService.PackageOrderItem)
                If LPackageOrderItem.PackageOrderSubItems IsNot Nothing Then
                    If LinkedOperations Is Nothing Then
                        LinkedOperations = New List(Of GOrderItem)
                    End If
                    ' Package sub-items go into the same list. One is added only if its quantity
                    ' is above zero after InitOperation, and it either has ticket items (their
                    ' count becomes the quantity) or its ticket is not printable (sub quantity
                    ' times parent quantity). Printable tickets without ticket items are left out.
                    Dim LCountToAdd As Boolean
                    For Each DtaSubItem As DALTALIN.SalesService.OrderItem In LPackageOrderItem.PackageOrderSubItems
                        LCountToAdd = False
                        Dim SubOrderItem As GOrderItem = New GOrderItem(CompanyCode, DtaSubItem)
                        SubOrderItem.Operation.LinkQuantity = DtaSubItem.Quantity
                        If SubOrderItem.Operation.Quantity > 0 Then
                            LCountToAdd = True
                            If SubOrderItem.TicketItems IsNot Nothing AndAlso SubOrderItem.TicketItems.Count > 0 Then
                                SubOrderItem.Operation.Quantity = SubOrderItem.TicketItems.Count
                            Else
                                If SubOrderItem.Ticket.Printable.Value Then
                                    LCountToAdd = False
                                Else
                                    SubOrderItem.Operation.Quantity = DtaSubItem.Quantity * DTAOrderItem.Quantity
                                End If
                            End If
                        End If
                        If DtaSubItem.UnitPrice IsNot Nothing Then SubOrderItem.Operation.Amount.Value = CType(DtaSubItem.UnitPrice.AmountGross * SubOrderItem.Operation.Quantity, Double)
                        If LCountToAdd Then
                            LinkedOperations.Add(SubOrderItem)
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Operation from one sales item. Amount and ticket price come from the gross unit price:
    ''' 2 units at 10 give an amount of 20 and a ticket price of 10. Both stay unset when there is
    ''' no unit price. The ticket is the first product found in any catalogue for the product and
    ''' category ids, and it decides the price group.
    ''' </summary>
    Private Sub InitOperation(ByVal companyCode As String, ByVal DtaOrderItem As DALTALIN.SalesService.OrderItem)
        If DtaOrderItem.UnitPrice IsNot Nothing Then
            Operation.Amount.Value = DtaOrderItem.UnitPrice.AmountGross * DtaOrderItem.Quantity
            Operation.TicketPrice.Value = DtaOrderItem.UnitPrice.AmountGross
        End If
        Operation.Quantity = DtaOrderItem.Quantity
        Operation.ExternalRef.Value = DtaOrderItem.Id
        Operation.CompanyCode.Value = companyCode
        'Ticket
        _ticket = GDataProxy.FindFirstProductFromAnyCatalog(DtaOrderItem.ProductId, DtaOrderItem.ConsumerCategoryId, DtaOrderItem.PriceCategoryId)
        'PriceGroup
        If _ticket.IsReservedPriceGroup Then
            ' A reserved price group is taken from the company's configured group; otherwise the
            ' ticket's own price group is loaded.
            Dim Lcompany As GData.GCompany = GData.GDataProxy.GetCompany(companyCode)
            _priceGroup = GData.GDataProxy.GetPriceGroup(Lcompany.PriceGroup_CompanyCode, Lcompany.PriceGroup_Code)
        Else
            _priceGroup = GData.GDataProxy.GetPriceGroup(_ticket.CompanyCode, New GBasic.GBString(_ticket.PriceGroupCode))
        End If

        Operation.PriceGroupCode.Value = _priceGroup.Code.Value
        Operation.TicketCode.Value = _ticket.Code.Value
        Operation.TicketCompanyCode.Value = _ticket.CompanyCode.Value
        Operation.TicketLabel.Value = _ticket.Label.Value
        Operation.TicketMinUnit = _ticket.MinUnit
        Operation.TicketUsage = _ticket.MinUnit

        ' Defaults that stay for items that are not ticket items: validity starts today and the
        ' item is not a deposit.
        Operation.StartValidityDate.Value = Today
        Operation.Deposit.Value = False
        If TypeOf DtaOrderItem Is DALTALIN.SalesService.TicketOrderItem Then
            Dim LTicketOrderItem As DALTALIN.SalesService.TicketOrderItem = CType(DtaOrderItem, DALTALIN.SalesService.TicketOrderItem)
            If LTicketOrderItem.ValidFromSpecified Then
                Operation.StartValidityDate.Value = LTicketOrderItem.ValidFrom.ToLocalTime
            End If
            Operation.Deposit.Value = LTicketOrderItem.IsDepotTicket
            If LTicketOrderItem.TicketItems IsNot Nothing AndAlso LTicketOrderItem.TicketItems.Length > 0 Then
                Dim LNum As Short = 1
                TicketItems = New List(Of GDevice.GTicketItem)
                For Each LTicketItemDta As DALTALIN.SalesService.TicketItem In LTicketOrderItem.TicketItems
                    ' Only ticket items with no permission status, or with status NONE, are kept.
                    If LTicketItemDta.PermissionStatusSpecified = False OrElse LTicketItemDta.PermissionStatus = PermissionStatusEnum.NONE Then
                        Dim LTicketItem As GDevice.GTicketItem

                        'Attributi del ticket item
                        If LTicketItemDta.Attributes IsNot Nothing AndAlso LTicketItemDta.Attributes.Length > 0 Then
                            For Each DTAAttribute As DALTALIN.SalesService.Attribute In LTicketItemDta.Attributes
                                Dim LMIOrder As GGCLient.GSMIOrder = GetMIOrder(companyCode, DTAAttribute, LNum)
                                If (LMIOrder IsNot Nothing) Then
                                    If Attributes Is Nothing Then
                                        Attributes = New List(Of GGCLient.GSMIOrder)
                                    End If
                                    Attributes.Add(LMIOrder)
                                End If
                            Next
                        End If

                        ' Counts kept ticket items from 1 and is raised after their attributes are
                        ' read, so each kept item's attributes carry its position among kept
                        ' items. With A kept, B skipped and C kept, A's attributes get 1 and C's
                        ' get 2.
                        LNum += 1
                        LTicketItem = New GDevice.GTicketItem(LTicketItemDta.Id, LTicketItemDta.Version)
                        TicketItems.Add(LTicketItem)

                    End If
                Next
                ' When every ticket item was skipped, the list is dropped and the quantity becomes
                ' 0, which makes a package parent leave this item out. Otherwise the quantity
                ' follows the count of kept ticket items.
                If TicketItems.Count = 0 Then
                    TicketItems = Nothing
                    Operation.Quantity = 0
                Else
                    If TicketItems.Count <> Operation.Quantity Then
                        Operation.Quantity = TicketItems.Count

                    End If
                End If
            Else
                TicketItems = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds one extra-info entry for an attribute, numbered by num. Returns Nothing when no extra
    ''' info matches the attribute key, and callers drop such attributes.
    ''' </summary>
    Private Function GetMIOrder(ByVal CompanyCode As String, ByVal Att As DALTALIN.SalesService.Attribute, ByVal num As Short) As GGCLient.GSMIOrder
        Dim LMIOrder As New GGCLient.GSMIOrder
        Dim LMoreInfo As GData.GMoreInfo = GDataProxy.GetMoreInfo(Att.Key)
        If LMoreInfo Is Nothing Then
            Return Nothing
        End If
        LMIOrder.MoreInfoCode.Value = LMoreInfo.Code.Value
        LMIOrder.MoreInfoCompanyCode.Value = LMoreInfo.CompanyCode.Value
        LMIOrder.Companycode.Value = CompanyCode
        LMIOrder.NumOrder = num
        ' Non-string values are turned into text with their default ToString, so dates and
        ' decimals follow the current culture. A Nothing value or an unlisted value type leaves
        ' Info untouched.
        If Att.Value IsNot Nothing Then
            If TypeOf Att.Value Is DALTALIN.SalesService.StringAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.StringAttributeValue).Value
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.BooleanAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.BooleanAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.DateAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.DateAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.DateTimeAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.DateTimeAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.UnsignedLongAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.UnsignedLongAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.LongAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.LongAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.DecimalAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.DecimalAttributeValue).Value.ToString
            ElseIf TypeOf Att.Value Is DALTALIN.SalesService.IntAttributeValue Then
                LMIOrder.Info.Value = CType(Att.Value, DALTALIN.SalesService.IntAttributeValue).Value.ToString
            End If
        End If
        Return LMIOrder
    End Function

End Class
