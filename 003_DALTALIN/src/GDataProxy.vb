' Caches lookups of configuration, contractor catalogues, products, price groups, consumer
' categories and contact data behind shared functions, loading each on first use and keeping it in
' shared fields until Reset clears them. Most product, price and consumer lookups walk the
' contractor list from GetContractors and build an external reference with GGBasic.FormatId from a
' catalog id and an item id, then query the matching GData type by that reference. Product
' classification loads four ticket groups into dictionaries once and checks a ticket key against
' them in a fixed order. Contact lookups call the contact service, copy the contact into a GClient
' and write its photo to the temp folder.
Imports GBasic
Imports GData
Imports GGCLient

''' <summary>
''' All members are shared, so every caller in the process sees the same caches; a cache filled for
''' one company code is handed back for any other code until Reset runs.
''' </summary>
Public NotInheritable Class GDataProxy
    ''' <summary>
    ''' Item id combined with a catalog id by FormatId to find the default price group of that
    ''' catalog, and the code FindFirstProductFromAnyCatalog compares against when no price category
    ''' is asked for.
    ''' </summary>
    Private Const DEFPRICAT As String = "Artificial Price category"
    ''' <summary>
    ''' Friend so other classes of the assembly can read or replace the cached config directly;
    ''' GetConfig fills it only while it is Nothing.
    ''' </summary>
    Friend Shared _config As GCConfig
    Friend Shared _notification As GNotificationLastCall
    Private Shared _inventoryCashDesk As GData.GCashDesk
    ''' <summary>
    ''' Loaded once by the first of GetContractors, GetContractorsId, GetContractorByContractorId or
    ''' GetContractorCatalogueFromProductId, for whatever company code that first call passes.
    ''' </summary>
    Private Shared _contractors As List(Of GContractorCatalogue)
    Private Shared _merchandizeKeys As Dictionary(Of GTicketCodeUsage, GTicket)
    Private Shared _paperTicketKeys As Dictionary(Of GTicketCodeUsage, GTicket)
    Private Shared _controlledTicketKeys As Dictionary(Of GTicketCodeUsage, GTicket)
    Private Shared _packageKeys As Dictionary(Of GTicketCodeUsage, GTicket)
    ''' <summary>
    ''' Classification result per ticket key, including UnknownProduct, so a key is classified only
    ''' once between resets.
    ''' </summary>
    Private Shared _productObjectType As New Dictionary(Of GTicketCodeUsage, GAccessControlDTA.ProductObjectTypeEnum)

    Private Shared _locationNames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Keyed by catalogue id only; the company code is not part of the key.
    ''' </summary>
    Private Shared _gcontractors As New Dictionary(Of String, GContractorCatalogue)
    ''' <summary>
    ''' Maps a product id to the catalog id where it was found, or to an empty string when no
    ''' catalogue holds it, so a failed search is not repeated.
    ''' </summary>
    Private Shared _productContractorIds As New Dictionary(Of String, String)
    Private Shared _consumer As New Dictionary(Of String, GData.GCustomerType)
    ''' <summary>
    ''' Shared by GetPriceCategory, keyed by price category id, and GetDefaultPriceCategory, keyed
    ''' by catalog id; a Nothing result is stored too and returned as cached.
    ''' </summary>
    Private Shared _pricGroups As New Dictionary(Of String, GData.GPriceGroup)
    Private Shared _MoreInfos As New Dictionary(Of String, GData.GMoreInfo)

    ''' <summary>
    ''' Private constructor, together with NotInheritable, leaves the shared members as the only way
    ''' to use the class.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetThisComputerCashDesk() As GData.GCashDesk
        ' Stays Nothing when no company yields a match, so the whole search is repeated on the
        ' next call.
        If (_inventoryCashDesk Is Nothing) Then
            Dim locks As GBasic.GBString = New GBasic.GBString
            Dim cashDesk As GData.GCashDesk = New GData.GCashDesk
            ' The loop does not stop at a match; every company is tried with a freshly read lock
            ' key, and the cash desk object is kept once any company matches.
            For Each company As GData.GCompany In GData.GCompany.GetAllCompanies
                If GGlobal.GB.LockKey(locks) Then
                    If cashDesk.FindWithLockKey(company.Code, locks) Then
                        _inventoryCashDesk = cashDesk
                    End If
                End If
            Next
        End If
        Return _inventoryCashDesk
    End Function

    Public Shared Function GetConfig() As GCConfig
        ' Loaded once; later calls return the same object until Reset sets the field back to
        ' Nothing.
        If _config Is Nothing Then _config = GCConfig.Find()
        Return _config
    End Function

    Public Shared ReadOnly Property IsProPOS As Boolean
        Get
            ' Goes through GetConfig, so the first read of this property also loads the
            ' configuration.
            Return GetConfig.IsProPOS
        End Get
    End Property

    Public Shared Function GetNotificationConfig() As GNotificationLastCall
        If _notification Is Nothing Then _notification = GNotificationLastCall.Find()
        Return _notification
    End Function

    Public Shared Function GetContractors(CompanyCode As String) As List(Of GContractorCatalogue)
        ' The company code matters only on the first call; afterwards the cached list is returned
        ' whatever code is passed.
        If _contractors Is Nothing Then _contractors = GContractorCatalogue.GetAllContractors(New GBasic.GBString(CompanyCode))
        ' Falls back to an empty list so callers can loop over the result without a null check,
        ' though the empty list is not cached and the load is retried next time.
        Return If(_contractors, New List(Of GContractorCatalogue))
    End Function

    Public Shared Function GetContractorsId(CompanyCode As String) As List(Of String)
        If _contractors Is Nothing Then _contractors = GContractorCatalogue.GetAllContractors(New GBasic.GBString(CompanyCode))
        ' Unlike GetContractors, this returns Nothing rather than an empty list when the catalogue
        ' list could not be loaded.
        If _contractors Is Nothing Then Return Nothing
        Dim liste As List(Of String) = New List(Of String)

        For Each contractor In _contractors
            ' Several catalogue entries can share one contractor id; the check keeps each id once,
            ' in first-seen order.
            If liste.Contains(contractor.ContractorId.Value) Then Continue For
            liste.Add(contractor.ContractorId.Value)
        Next
        Return liste
    End Function

    Public Shared Function GetContractorByContractorId(CompanyCode As String, ContractorId As String) As GContractorCatalogue
        If _contractors Is Nothing Then _contractors = GContractorCatalogue.GetAllContractors(New GBasic.GBString(CompanyCode))
        If _contractors Is Nothing Then Return Nothing
        For Each contractor In _contractors
            If contractor.ContractorId.Value = ContractorId Then Return contractor
        Next
        ' A missing contractor is recorded as a fatal error in GGlobal.GB.Error before returning
        ' Nothing; the caller must check both.
        GGlobal.GB.Error.InitWithString("Contractor Unknonwn: [" & ContractorId & "]", GBasic.GDeclaration.EErrorLevel.Fatal, "GDataProxy", "GetContractorByContractorId")
        Return Nothing
    End Function

    Public Shared Function GetContractorByCatalogueId(CompanyCode As String, CatalogueId As String) As GContractorCatalogue
        ' CatalogueId must not be Nothing, since Dictionary rejects a null key; a Nothing result
        ' from GetContractor is cached like any other.
        If Not _gcontractors.ContainsKey(CatalogueId) Then
            _gcontractors(CatalogueId) = GContractorCatalogue.GetContractor(New GBasic.GBString(CompanyCode), New GBasic.GBString(CatalogueId))
        End If
        Return _gcontractors(CatalogueId)
    End Function

    Friend Shared Function GetContractorCatalogueFromProductId(CompanyCode As String, _
                                                 contractorId As String, productId As String) As GContractorCatalogue

        If _contractors Is Nothing Then _contractors = GContractorCatalogue.GetAllContractors(New GBasic.GBString(CompanyCode))
        If _contractors Is Nothing Then Return Nothing
        For Each contractor In _contractors
            If contractor.ContractorId.Value = contractorId Then
                ' A contractor may own several catalogues; the one returned is the first whose
                ' catalog id combined with productId finds at least one ticket.
                Dim tickets As GGenericCollection(Of GData.GTicket) = GData.GTicket.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(contractor.CatalogId, New GBasic.GBString(productId))))
                If Not tickets Is Nothing AndAlso tickets.Count > 0 Then
                    Return contractor
                End If
            End If
        Next
        ' Reached when no catalogue of that contractor holds the product, or when the contractor
        ' id is absent; both are logged as fatal.
        GGlobal.GB.Error.InitWithString("Catalogue Unknonwn for contractor: [" & contractorId & "] and product: [" & productId & "]", GBasic.GDeclaration.EErrorLevel.Fatal, "GDataProxy", "GetContractorCatalogueFromProductId")
        Return Nothing
    End Function

    Public Shared Function GetProductObjectType(ticketKey As GBasic.GTicketCodeUsage) As GAccessControlDTA.ProductObjectTypeEnum
        ' Classified once per key; later calls read the cached enum value.
        If Not _productObjectType.ContainsKey(ticketKey) Then
            Dim o As GAccessControlDTA.ProductObjectTypeEnum
            ' Order sets precedence: a key present in several groups is classified by the first
            ' group checked, controlled before merchandize, paper and package.
            If GDataProxy.IsKeyFound(GDataProxy.GetControlledTicketKeys(ticketKey.CompanyCode), ticketKey) Then
                o = GAccessControlDTA.ProductObjectTypeEnum.ControlledProduct
            ElseIf GDataProxy.IsKeyFound(GDataProxy.GetMerchandizeKeys(ticketKey.CompanyCode), ticketKey) Then
                o = GAccessControlDTA.ProductObjectTypeEnum.MerchandizeProduct
            ElseIf GDataProxy.IsKeyFound(GDataProxy.GetPaperTicketKeys(ticketKey.CompanyCode), ticketKey) Then
                o = GAccessControlDTA.ProductObjectTypeEnum.PaperProduct
            ElseIf GDataProxy.IsKeyFound(GDataProxy.GetPackageKeys(ticketKey.CompanyCode), ticketKey) Then
                o = GAccessControlDTA.ProductObjectTypeEnum.PackageProduct
            Else
                o = GAccessControlDTA.ProductObjectTypeEnum.UnknownProduct
            End If
            _productObjectType(ticketKey) = o
        End If
        Return _productObjectType(ticketKey)
    End Function

    Public Shared Function GetProductObjectType(ByVal ticket As GData.GTicket) As GAccessControlDTA.ProductObjectTypeEnum
        ' Builds the key from the ticket's company code, code and minimum unit, so two tickets
        ' with the same three values share one cached classification.
        Return GetProductObjectType(New GBasic.GTicketCodeUsage(ticket.CompanyCode.Value, ticket.Code.Value, ticket.MinUnit))
    End Function

    Public Shared Function GetCatalogId(companyCode As String, productId As String) As String
        ' productId must not be Nothing, as it is used as a dictionary key.
        If Not _productContractorIds.ContainsKey(productId) Then
            Dim id As String = String.Empty
            For Each contractor In GetContractors(companyCode)
                ' Each contractor's catalog id is combined with the product id; the first
                ' catalogue where a ticket exists wins and the search stops.
                Dim tickets As GGenericCollection(Of GData.GTicket) = GData.GTicket.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(contractor.CatalogId, New GBasic.GBString(productId))))
                If Not tickets Is Nothing AndAlso tickets.Count > 0 Then
                    id = contractor.CatalogId.Value
                    Exit For
                End If
            Next
            ' An empty id is stored when nothing matched, so callers must treat String.Empty as
            ' not found.
            _productContractorIds(productId) = id
        End If
        Return _productContractorIds(productId)
    End Function

#Region "GetPriceCategory"
    Public Shared Function GetPriceCategory(CompanyCode As String, PriceCategoryId As String) As GData.GPriceGroup
        ' Empty or Nothing ids return Nothing without touching the cache.
        If String.IsNullOrEmpty(PriceCategoryId) Then Return Nothing
        If Not _pricGroups.ContainsKey(PriceCategoryId) Then
            _pricGroups(PriceCategoryId) = _GetPriceCategory(CompanyCode, PriceCategoryId)
        End If
        Return _pricGroups(PriceCategoryId)
    End Function

    Private Shared Function _GetPriceCategory(ByVal CompanyCode As String, ByVal PriceCategoryId As String) As GData.GPriceGroup
        For Each contractor In GetContractors(CompanyCode)
            Dim PriceCategory As GGenericCollection(Of GData.GPriceGroup) = GData.GPriceGroup.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(contractor.CatalogId, New GBasic.GBString(PriceCategoryId))))
            ' Only a single match is accepted; a reference found twice in one catalogue is skipped
            ' and the next contractor is tried. GGenericCollection is indexed from 1 here.
            If Not PriceCategory Is Nothing AndAlso PriceCategory.Count <> 0 AndAlso PriceCategory.Count = 1 Then Return PriceCategory(1)
        Next
        Return Nothing
    End Function

#End Region

#Region "GetDefaultPriceCategory"
    Public Shared Function GetDefaultPriceCategory(CompanyCode As String, externalRef As String) As GData.GPriceGroup
        If String.IsNullOrEmpty(externalRef) Then Return Nothing
        ' The cache key is the part GGBasic.GetChildCompanyCodeFromId takes from externalRef, so
        ' all references sharing that part share one default price group.
        Dim catalogId As String = GGBasic.GetChildCompanyCodeFromId(externalRef).Value
        If Not _pricGroups.ContainsKey(catalogId) Then
            _pricGroups(catalogId) = _GetDefaultPriceCategory(CompanyCode, catalogId)
        End If
        Return _pricGroups(catalogId)
    End Function

    Public Shared Function _GetDefaultPriceCategory(CompanyCode As String, catalogId As String) As GData.GPriceGroup

        ' Looks up the reference formed from the catalog id and DEFPRICAT; no contractor list is
        ' walked here.
        Dim PriceCategory As GGenericCollection(Of GData.GPriceGroup) = GData.GPriceGroup.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(New GBasic.GBString(catalogId), New GBasic.GBString(DEFPRICAT))))
        ' Zero or several matches both give Nothing; only an unambiguous single price group is
        ' returned.
        If PriceCategory Is Nothing OrElse PriceCategory.Count = 0 Then
            Return Nothing
        ElseIf PriceCategory.Count = 1 Then
            Return PriceCategory(1)
        Else
            Return Nothing
        End If

    End Function
#End Region

#Region "GetProduct"
    Public Shared Function GetProduct(companyCode As String, productId As String, customerId As String, Optional priceGroupCode As String = Nothing) As GData.GTicket
        ' Contractors are tried in list order and the first catalogue that yields a ticket wins.
        If String.IsNullOrEmpty(productId) Then Return Nothing
        For Each contractor In GetContractors(companyCode)
            Dim ticket As GData.GTicket = GetProductFromCatalog(contractor.CatalogId.Value, productId, customerId, priceGroupCode)
            If Not ticket Is Nothing Then
                Return ticket
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function GetProductFromCatalog(catalogId As String, productId As String, consumerCategoryId As String, Optional priceGroupCode As String = Nothing) As GData.GTicket
        Dim t As GData.GTicket = GetProductFromCatalog_(catalogId, productId, consumerCategoryId, priceGroupCode)
        ' A found ticket is returned as is; with no price group asked, there is no second try. For
        ' example, a product missing under price group P is looked up again under the reserved
        ' price group.
        If Not t Is Nothing OrElse String.IsNullOrEmpty(priceGroupCode) Then
            Return t
        End If
        ' Second try with Nothing, which GetProductFromCatalog_ turns into the reserved price
        ' group.
        Return GetProductFromCatalog_(catalogId, productId, consumerCategoryId, Nothing)

    End Function


    Public Shared Function GetProductFromCatalog_(catalogId As String, productId As String, consumerCategoryId As String, Optional priceGroupCode As String = Nothing) As GData.GTicket
        If String.IsNullOrEmpty(priceGroupCode) Then
            ' Without an explicit price group the search uses the reserved price group, so callers
            ' never query with an empty group code.
            priceGroupCode = GGlobal.GD.ReservedPriceGroup.Value
        End If
        Dim GProducts As GBasic.GGenericCollection(Of GData.GTicket) = GData.GTicket.FindByExternalRef(GBasic.GGBasic.FormatId(New GBasic.GBString(catalogId), New GBasic.GBString(productId)), priceGroupCode)
        If GProducts Is Nothing Then Return Nothing
        ' A single candidate is returned without checking its consumer category.
        If GProducts.Count = 1 Then Return GProducts(1)
        ' With several candidates, the one whose customer type external ref equals catalog id plus
        ' consumer category id is chosen; an empty collection skips the loop and gives Nothing.
        Dim consumerId As String = GBasic.GGBasic.FormatId(New GBasic.GBString(catalogId), New GBasic.GBString(consumerCategoryId))
        Dim customerType As GData.GCustomerType = New GData.GCustomerType
        For Each ticket As GData.GTicket In GProducts
            ' The same GCustomerType object is reused and filled by Find for each ticket; tickets
            ' whose customer type is not found are skipped.
            If customerType.Find(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code) Then
                If customerType.ExternalRef.Value = consumerId Then
                    Return ticket
                End If
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function FindFirstProductFromAnyCatalog(ByVal productId As String,
                                                    Optional consumerCategoryId As String = Nothing,
                                                    Optional priceCategoryId As String = Nothing) As GData.GTicket
        ' priceCategoryId : Caution : So far the price cateogy are not known across contractors
        '                             prices are affecte to a product/consumerCategory but not to any priceCategory
        If String.IsNullOrEmpty(productId) Then Return Nothing
        ' Decides both which price group code is matched in the first pass and whether the second
        ' pass may return anything.
        Dim lookForPriceGroup As Boolean = Not String.IsNullOrEmpty(priceCategoryId)
        If String.IsNullOrEmpty(consumerCategoryId) Then
            ' Default consumer category compared against the code part of each ticket's customer
            ' type external ref.
            consumerCategoryId = "Artificial Consumer category"
        End If

        Try
            ' Contractors are always read for the global company code, not for any company passed
            ' by the caller.
            For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(GGlobal.GD.CompanyCode.Value)
                ' If this lookup returns Nothing, the For Each below throws and the Catch block
                ' logs and returns Nothing.
                Dim l_productFromCatalogue As GGenericCollection(Of GData.GParamTicket) = GData.GParamTicket.FindByExternalRef(GGBasic.FormatId(contractor.CatalogId, New GBString(productId)))
                ' Pass 1 looks only at entries whose price group is not the reserved one; pass 2
                ' only at entries in the reserved price group, so a named or default price group
                ' always wins over the reserved one.
                For i As Integer = 1 To 2
                    For Each p As GData.GParamTicket In l_productFromCatalogue
                        Dim is_PriceGroupMAtched As Boolean = (i = 2)
                        ' lookForPricGroup assure that one tick stays in the price group wich matches
                        ' without this condition the search will finish at the first priceGroup in the list
                        ' even if the priceGroup is not one searched and that another priceGroup following matched better
                        If is_PriceGroupMAtched <> (p.PriceGroup_Code.Value = GGlobal.GD.ReservedPriceGroup.Value) Then Continue For
                        ' In pass 2 the reserved group counts as matched only when no price
                        ' category was asked for; otherwise every reserved entry is skipped.
                        If is_PriceGroupMAtched Then
                            If Not lookForPriceGroup Then
                                GoTo IS_PRICEGROUP_MATCHED
                            End If
                            Continue For
                        End If
                        ' For example, with priceCategoryId empty an entry matches only when its
                        ' price group's code part equals DEFPRICAT; with "VIP" it must equal
                        ' "VIP".
                        Dim l_Test_PriceCatCode As String = If(lookForPriceGroup, priceCategoryId, DEFPRICAT)
                        ' Init with empty group code. This will ensure priceGroup default
                        Dim _pricegroup As GData.GPriceGroup = New GData.GPriceGroup
                        ' The correct price group is fullfilled.
                        _pricegroup = GData.GDataProxy.GetPriceGroup(p.PriceGroup_CompanyCode, p.PriceGroup_Code)

                        ' Only the code part of the price group's external ref is compared, so the
                        ' catalog part can differ between contractors.
                        If GBasic.GGBasic.GetCodeFromId(_pricegroup.ExternalRef.Value).Value = l_Test_PriceCatCode Then
IS_PRICEGROUP_MATCHED:
                            Dim l_Ticket As GData.GTicket = GData.GDataProxy.GetTicket(New GTicketCodeUsage(p.Ticket_CompanyCode.Value, p.Ticket_Code.Value, p.Ticket_MinUnit))
                            ' Consumer category is matched on the code part of the ticket's
                            ' customer type external ref.
                            If GBasic.GGBasic.GetCodeFromId(GData.GDataProxy.GetCustomerType(l_Ticket.CustomerType_CompanyCode, l_Ticket.CustomerType_Code).ExternalRef.Value).Value = consumerCategoryId Then
                                If (is_PriceGroupMAtched) Then
                                    ' Pass 2 hit: the ticket found through the reserved price
                                    ' group is returned directly.
                                    Return l_Ticket
                                Else
                                    ' Pass 1 hit: the ticket is fetched again for the matched
                                    ' price group, keyed by that group and the ticket's company
                                    ' code, code and minimum unit.
                                    Return GData.GDataProxy.GetTicket(New GCodeAndCompany(_pricegroup.Code.Value, _pricegroup.CompanyCode.Value), New GTicketCodeUsage(l_Ticket.CompanyCode.Value, l_Ticket.Code.Value, l_Ticket.MinUnit))
                                End If
                            End If
                        End If
                    Next
                Next
            Next
        Catch ex As Exception
            ' Any exception is logged with the three search arguments and turned into a Nothing
            ' result.
            GGlobal.GB.Error.InitWithStringAndLog(GBasicCS.TraceLevel.Error, ex.ToString, "DALTALIN.GDataProxy", "FindFirstProductFromAnyCatalog", String.Format("{0} / {1} / {2}", productId, consumerCategoryId, priceCategoryId), "")
            Return Nothing
        End Try
        Return Nothing

    End Function

#End Region

    Public Shared Function GetConsumerCategory(CompanyCode As String, ConsumerId As String) As GData.GCustomerType
        ' Nothing is rejected here because it cannot be a dictionary key; an empty string passes
        ' and is cached as Nothing.
        If ConsumerId Is Nothing Then Return Nothing
        If Not _consumer.ContainsKey(ConsumerId) Then
            _consumer(ConsumerId) = _GetConsumerCategory(CompanyCode, ConsumerId)
        End If
        Return _consumer(ConsumerId)
    End Function

    Private Shared Function _GetConsumerCategory(CompanyCode As String, ConsumerId As String) As GData.GCustomerType
        If String.IsNullOrEmpty(ConsumerId) Then Return Nothing
        For Each contractor In GetContractors(CompanyCode)
            Dim consumerCat As GGenericCollection(Of GData.GCustomerType) = GData.GCustomerType.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(contractor.CatalogId, New GBasic.GBString(ConsumerId))))
            ' As with price categories, only an exact single match in a catalogue is accepted;
            ' otherwise the next contractor is tried.
            If Not consumerCat Is Nothing AndAlso consumerCat.Count <> 0 AndAlso consumerCat.Count = 1 Then Return consumerCat(1)
        Next
        Return Nothing
    End Function
    Public Shared Function GetMoreInfo(AttributeKey As String) As GData.GMoreInfo
        ' AttributeKey must not be Nothing, as it is used as a dictionary key; an empty key is
        ' cached with a Nothing result.
        If Not _MoreInfos.ContainsKey(AttributeKey) Then
            _MoreInfos(AttributeKey) = _GetMoreInfo(AttributeKey)
        End If
        Return _MoreInfos(AttributeKey)
    End Function

    Private Shared Function _GetMoreInfo(AttributeKey As String) As GData.GMoreInfo
        If String.IsNullOrEmpty(AttributeKey) Then Return Nothing
        Dim moreinfoList As GGenericCollection(Of GData.GMoreInfo) = GData.GMoreInfo.FindByDTAKey(New GBasic.GBString(AttributeKey))
        ' Unlike the external-ref lookups, several matches are allowed and the first is taken.
        If Not moreinfoList Is Nothing AndAlso moreinfoList.Count > 0 Then Return moreinfoList(1)
        Return Nothing
    End Function

    Private Shared Function GetGroup(companyCode As String, groupRef As String) As GData.GGroup
        Dim group As GData.GGroup = Nothing
        ' The reference is formed from the company code, not a catalog id, and only a single match
        ' yields a group.
        Dim groups As GGenericCollection(Of GData.GGroup) = GData.GGroup.FindByExternalRef(New GBasic.GBString(GGBasic.FormatId(New GBasic.GBString(companyCode), New GBasic.GBString(groupRef))))
        If Not groups Is Nothing AndAlso groups.Count = 1 Then
            group = groups(1)
        End If
        Return group
    End Function

    Private Shared Function GetControlledTicketKeys(companyCode As String) As Dictionary(Of GTicketCodeUsage, GData.GTicket)
        If _controlledTicketKeys Is Nothing Then
            ' The dictionary is created before the group is read, so an absent group leaves an
            ' empty dictionary cached and the group is not looked up again until Reset.
            _controlledTicketKeys = New Dictionary(Of GTicketCodeUsage, GData.GTicket)
            ' companyCode matters only on the first call; later calls return the cached keys
            ' whatever code is passed.
            Dim group = GetGroup(companyCode, GAccessControlDTA.Controlled_Group)
            If Not group Is Nothing Then
                group.GetIncludedTickets(_controlledTicketKeys)
            End If
        End If
        Return _controlledTicketKeys
    End Function

    Private Shared Function GetPaperTicketKeys(companyCode As String) As Dictionary(Of GTicketCodeUsage, GData.GTicket)
        If _paperTicketKeys Is Nothing Then
            ' Same load-once pattern as the controlled keys, using the paper ticket group.
            _paperTicketKeys = New Dictionary(Of GTicketCodeUsage, GData.GTicket)
            Dim group = GetGroup(companyCode, GAccessControlDTA.PaperTicket_Group)
            If Not group Is Nothing Then
                group.GetIncludedTickets(_paperTicketKeys)
            End If
        End If
        Return _paperTicketKeys
    End Function

    Private Shared Function GetMerchandizeKeys(companyCode As String) As Dictionary(Of GTicketCodeUsage, GData.GTicket)
        If _merchandizeKeys Is Nothing Then
            ' Same load-once pattern, using the merchandize group.
            _merchandizeKeys = New Dictionary(Of GTicketCodeUsage, GData.GTicket)
            Dim group = GetGroup(companyCode, GAccessControlDTA.Merchandize_Group)
            If Not group Is Nothing Then
                group.GetIncludedTickets(_merchandizeKeys)
            End If
        End If
        Return _merchandizeKeys
    End Function

    Private Shared Function GetPackageKeys(companyCode As String) As Dictionary(Of GTicketCodeUsage, GData.GTicket)
        If _packageKeys Is Nothing Then
            ' Same load-once pattern, using the package group.
            _packageKeys = New Dictionary(Of GTicketCodeUsage, GData.GTicket)
            Dim group = GetGroup(companyCode, GAccessControlDTA.Package_Group)
            If Not group Is Nothing Then
                group.GetIncludedTickets(_packageKeys)
            End If
        End If
        Return _packageKeys
    End Function

    Private Shared Function IsKeyFound(tickets As Dictionary(Of GTicketCodeUsage, GData.GTicket), ticketKey As GBasic.GTicketCodeUsage) As Boolean
        ' The loaders always return a dictionary; this guard only matters for callers passing
        ' Nothing.
        If tickets Is Nothing Then Return False
        Return tickets.ContainsKey(ticketKey)
    End Function


    Public Shared Sub Reset()
        ' Clears every cache so the next call reloads from the data layer; the contractor list in
        ' _contractors is left as loaded.
        _notification = Nothing
        _inventoryCashDesk = Nothing
        _config = Nothing
        _merchandizeKeys = Nothing
        _paperTicketKeys = Nothing
        _controlledTicketKeys = Nothing
        _packageKeys = Nothing
        ' Dictionaries are replaced, not cleared, so a reference taken before Reset keeps its old
        ' contents.
        _productObjectType = New Dictionary(Of GTicketCodeUsage, GAccessControlDTA.ProductObjectTypeEnum)
        _locationNames = New Dictionary(Of String, String)
        _gcontractors = New Dictionary(Of String, GContractorCatalogue)
        _productContractorIds = New Dictionary(Of String, String)
        _consumer = New Dictionary(Of String, GData.GCustomerType)
        _pricGroups = New Dictionary(Of String, GData.GPriceGroup)
        _MoreInfos = New Dictionary(Of String, GData.GMoreInfo)
    End Sub


    Public Shared Function GetContact(ContactId As String) As ContactService.Contact
        ' Service failures are not reported; any exception leads to Nothing.
        Dim service As ContactService.TorvozoContactServicev16 = GAccessControlDTA.GetContactService()
        Dim request = New ContactService.GetContactRequest
        request.ContactId = ContactId
        Try
            Dim response = service.GetContact(request)
            ' A response without a contact and a failed call both give Nothing.
            If response.Contact Is Nothing Then Return Nothing
            Return response.Contact
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Public Shared Function GetClient(companycode As String, contactId As String, ByRef photoPath As String) As GGCLient.GClient
        ' The ByRef overload returns the temp file path of the contact's photo, or String.Empty
        ' when there is none.
        Return _Getclient(companycode, contactId, photoPath)
    End Function

    Public Shared Function GetClient(companycode As String, contactId As String) As GGCLient.GClient
        Return _Getclient(companycode, contactId)
    End Function

    Private Shared Function _Getclient(companycode As String, contactId As String, Optional ByRef photoPath As String = "123456") As GGCLient.GClient
        ' photoPath is cleared first, so when a contact is found its photo is always fetched and
        ' written.
        photoPath = String.Empty
        If String.IsNullOrEmpty(contactId) Then Return Nothing

        Dim client As GGCLient.GClient = New GGCLient.GClient()
        client.CompanyCode.Value = companycode
        Dim con As ContactService.Contact = GetContact(contactId)
        ' An unknown contact yields Nothing even though a GClient was already created.
        If con Is Nothing Then Return Nothing
        TransfertClient(con, client)
        If (String.IsNullOrEmpty(photoPath)) Then SavePhoto(con, photoPath)
        ' An empty last name is replaced with "." so the client always has a name.
        If String.IsNullOrEmpty(client.Name.Value) Then client.Name.Value = "."
        client.NPAI.Value = False
        Return client
    End Function

    Private Shared Sub TransfertClient(cont As ContactService.Contact, ByRef cli As GGCLient.GClient)
        cli.SurName.Value = cont.FirstName
        cli.Name.Value = cont.LastName
        ' Only Female maps to "F"; every other gender value, including unset, becomes "M".
        cli.Sex.Value = IIf(cont.Gender = ContactService.GenderTypeEnum.Female, "F", "M")
        cli.MobilNumber.Value = cont.MobilePhone
        cli.Mail.Value = cont.Email
        cli.Mailing.Value = cont.AcceptsMailing
        cli.BirthDate.Value = cont.BirthDate
        cli.TelephonNumber.Value = cont.Phone
    End Sub

    Private Sub GetAddresss(cont As ContactService.Contact, ByRef cli As GGCLient.GClient)
        ' Contacts without address ids leave the client's address fields untouched.
        If cont.AddressIds Is Nothing OrElse cont.AddressIds.Length = 0 Then Exit Sub
        Dim Liste As New List(Of ContactService.Address)

        Dim cs As ContactService.TorvozoContactServicev16 = GAccessControlDTA.GetContactService
        For Each adr In cont.AddressIds
            Dim req As ContactService.GetContactAddressRequest = New ContactService.GetContactAddressRequest()
            req.AddressId = adr
            Try
                Dim rsp As ContactService.GetContactAddressResponse = cs.GetContactAddress(req)
                ' Addresses whose lookup fails or returns nothing are skipped; the others are
                ' still used.
                If rsp.Address IsNot Nothing Then Liste.Add(rsp.Address)
            Catch ex As Exception

            End Try
        Next
        If Liste.Count = 0 Then Exit Sub

        Dim idAdr As String = String.Empty
        ' Start value above any real position, so the first address with a smaller position is
        ' taken.
        Dim Pos As Long = Long.MaxValue
        For Each Adr In Liste
            ' Lowest position wins and ties go to the smallest id by string comparison; for
            ' positions 2, 1, 1 with ids "B", "C", "A", the address with id "A" is chosen.
            If Adr.Position < Pos Then
                Pos = Adr.Position
                idAdr = Adr.Id
            ElseIf Adr.Position = Pos Then
                If Adr.Id < idAdr Then
                    idAdr = Adr.Id
                End If
            End If
        Next
        ' Stays empty when no address had a position below Long.MaxValue.
        If idAdr = String.Empty Then Exit Sub

        ' Copies the chosen address's lines, city and zip code into the client.
        For Each adr In Liste
            If adr.Id = idAdr Then
                cli.Address1.Value = adr.Address1stLine
                cli.Address2.Value = adr.Address2ndLine
                cli.Address3.Value = adr.Address3rdLine
                cli.Address4.Value = adr.Address4thLine
                cli.Town.Value = adr.City
                cli.PostCode.Value = adr.ZipCode
            End If
        Next

    End Sub

    Private Shared Sub SavePhoto(b2c As ContactService.Contact, ByRef photopath As String)
        Dim photo As ContactService.Image = GDataProxy.GetPhotoContact(b2c.Id)
        ' No photo or an empty one gives an empty path and nothing is written.
        If photo Is Nothing OrElse photo.Length = 0 Then
            photopath = String.Empty
            Exit Sub
        End If

        Try
            ' Named after the contact id in the temp folder; FileMode.Create overwrites a photo
            ' written earlier for the same contact.
            photopath = System.IO.Path.GetTempPath & b2c.Id & ".jpg"
            Using Writer As System.IO.FileStream = New System.IO.FileStream(photopath, System.IO.FileMode.Create)
                Writer.Write(photo.Data, 0, photo.Data.Length)
                Writer.Close()
            End Using
        Catch ex As Exception
            ' Any write failure clears the path, so callers never get a path to a file that was
            ' not written.
            photopath = String.Empty
        End Try
    End Sub

    Public Shared Function GetPhotoContact(ContactId As String) As ContactService.Image
        Dim service As ContactService.TorvozoContactServicev16 = GAccessControlDTA.GetContactService()
        Dim request = New ContactService.GetContactImageRequest()
        request.ContactId = ContactId
        Try
            Dim response = service.GetContactImage(request)
            ' Same pattern as GetContact: a missing image or any service exception gives Nothing.
            If response.Image Is Nothing Then Return Nothing
            Return response.Image
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

End Class
