' Plain data classes that XmlSerializer maps to and from the XML elements of several schema
' namespaces: prices, permission life-cycle records, search filters, paging and sort requests, and
' permission history entries. They hold no logic. Each public property reads and writes one
' private backing field, and the serializer reaches the data only through those properties.
' Optional value-typed elements are paired with an XmlIgnore'd Boolean named after the property
' plus Specified; the serializer checks it before writing and sets it after reading, so callers
' must set both. Base classes carry XmlInclude lists, so a derived object held in a base-typed
' member is written with an xsi:type marker and read back as its real type.
Namespace PermissionService
''' <summary>
''' Net amount, gross amount, currency and tax details of a price. AmountNet and AmountGross are
''' independent fields, and nothing here derives one from the other or checks either against
''' TaxDetails, so whoever fills a Price keeps them consistent. DebuggerStepThrough makes the
''' debugger step over these trivial accessors.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
Public Class Price
    
    ''' <summary>
    ''' Decimal defaults to 0, so a 0 here cannot be told apart from an unset amount; only
    ''' amountNetFieldSpecified tells the serializer whether the element exists.
    ''' </summary>
    Private amountNetField As Decimal
    
    ''' <summary>
    ''' False after construction. XmlSerializer writes AmountNet only while this is True, and sets
    ''' it to True when it reads an AmountNet element.
    ''' </summary>
    Private amountNetFieldSpecified As Boolean
    
    ''' <summary>
    ''' Same pairing as the net amount: amountGrossFieldSpecified alone decides whether AmountGross
    ''' appears, so a Price can carry net only, gross only, both or neither.
    ''' </summary>
    Private amountGrossField As Decimal
    
    Private amountGrossFieldSpecified As Boolean
    
    ''' <summary>
    ''' Has no Specified partner, so a CurrencyCode element is always written; when nothing was
    ''' assigned it carries the enum's default value.
    ''' </summary>
    Private currencyCodeField As CurrencyCodeEnum
    
    ''' <summary>
    ''' When this is Nothing, no TaxDetails elements are written, and the same holds for an empty
    ''' array. Reading XML that has no TaxDetails elements leaves the field Nothing rather than an
    ''' empty array, so readers test for Nothing before looping.
    ''' </summary>
    Private taxDetailsField() As TaxDetail
    
    ''' <summary>
    ''' Optional like the amounts; without its Specified switch set, a reader cannot tell false from
    ''' absent.
    ''' </summary>
    Private calculateFromPreviousAmountField As Boolean
    
    Private calculateFromPreviousAmountFieldSpecified As Boolean
    
    ''' <summary>
    ''' With no Specified partner this flag is always written, so a new Price states NetPrice as
    ''' false unless it is set.
    ''' </summary>
    Private netPriceField As Boolean
    
    Public Property AmountNet() As Decimal
        Get
            Return Me.amountNetField
        End Get
        Set
            Me.amountNetField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML, while the serializer recognises the name pattern
    ''' and uses it as the presence switch for AmountNet. Setting AmountNet alone is not enough:
    ''' AmountNet = 12.50 with this still False sends no AmountNet element at all.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmountNetSpecified() As Boolean
        Get
            Return Me.amountNetFieldSpecified
        End Get
        Set
            Me.amountNetFieldSpecified = value
        End Set
    End Property
    
    Public Property AmountGross() As Decimal
        Get
            Return Me.amountGrossField
        End Get
        Set
            Me.amountGrossField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmountGrossSpecified() As Boolean
        Get
            Return Me.amountGrossFieldSpecified
        End Get
        Set
            Me.amountGrossFieldSpecified = value
        End Set
    End Property
    
    Public Property CurrencyCode() As CurrencyCodeEnum
        Get
            Return Me.currencyCodeField
        End Get
        Set
            Me.currencyCodeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement with an explicit name flattens the array. Each TaxDetail becomes its own
    ''' TaxDetails element directly inside Price, with no wrapping list element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxDetails")>  _
    Public Property TaxDetails() As TaxDetail()
        Get
            Return Me.taxDetailsField
        End Get
        Set
            Me.taxDetailsField = value
        End Set
    End Property
    
    Public Property CalculateFromPreviousAmount() As Boolean
        Get
            Return Me.calculateFromPreviousAmountField
        End Get
        Set
            Me.calculateFromPreviousAmountField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CalculateFromPreviousAmountSpecified() As Boolean
        Get
            Return Me.calculateFromPreviousAmountFieldSpecified
        End Get
        Set
            Me.calculateFromPreviousAmountFieldSpecified = value
        End Set
    End Property
    
    Public Property NetPrice() As Boolean
        Get
            Return Me.netPriceField
        End Get
        Set
            Me.netPriceField = value
        End Set
    End Property
End Class

''' <summary>
''' Flat record of one permission's state: device and user, catalogue category ids, validity window,
''' order and price, life-cycle and transfer state, identifications and owning ids. Values are
''' stored as given, and no property checks ids, dates or combinations of state.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class PermissionLifeCycleItem
    
    ''' <summary>
    ''' Always written, even if never assigned, in which case it carries the minimum Date value.
    ''' </summary>
    Private dateField As Date
    
    Private effectiveDateField As Date
    
    ''' <summary>
    ''' Companion switch for EffectiveDate. When False, the element is left out even if a date was
    ''' assigned.
    ''' </summary>
    Private effectiveDateFieldSpecified As Boolean
    
    Private idOfDeviceField As String
    
    Private deviceNameField As String
    
    Private userNameField As String
    
    Private productIdField As String
    
    Private productCategoryIdField As String
    
    Private priceCategoryIdField As String
    
    Private validityCategoryIdField As String
    
    Private consumerCategoryIdField As String
    
    ''' <summary>
    ''' StartDate and ValidityEndDate each have their own Specified switch, so either end of the
    ''' validity window can be sent alone. Nothing here checks that the end falls after the start.
    ''' </summary>
    Private startDateField As Date
    
    Private startDateFieldSpecified As Boolean
    
    Private validityEndDateField As Date
    
    Private validityEndDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' A Nothing Price writes no OrderTotalPrice element. Otherwise the Price's own Specified
    ''' switches decide which amounts appear inside it.
    ''' </summary>
    Private orderTotalPriceField As Price
    
    Private orderIdField As String
    
    Private ticketItemIdField As String
    
    Private reasonField As String
    
    ''' <summary>
    ''' This flag and the two below each carry their own Specified switch, which gives three states
    ''' in the XML: absent, false and true.
    ''' </summary>
    Private depotField As Boolean
    
    Private depotFieldSpecified As Boolean
    
    Private packageProductField As Boolean
    
    Private packageProductFieldSpecified As Boolean
    
    Private bookingWithoutIdentificationField As Boolean
    
    Private bookingWithoutIdentificationFieldSpecified As Boolean
    
    ''' <summary>
    ''' Unlike the transfer state and the creator call, this state has no Specified partner and is
    ''' always serialized, using the enum's default when unassigned.
    ''' </summary>
    Private permissionLifeCycleStateField As PermissionLifeCycleStateEnum
    
    ''' <summary>
    ''' Sent only when permissionTransferStateFieldSpecified is True, so leaving the switch False
    ''' omits the transfer state entirely.
    ''' </summary>
    Private permissionTransferStateField As PermissionTransferStateEnum
    
    Private permissionTransferStateFieldSpecified As Boolean
    
    Private creatorCallField As PermissionLifeCycleCreatorCall
    
    Private creatorCallFieldSpecified As Boolean
    
    ''' <summary>
    ''' Flattened like Price.TaxDetails: each Identification is a sibling element named
    ''' Identification. AccessTransaction wraps the same type in a list element instead, so the two
    ''' shapes are not interchangeable in XML.
    ''' </summary>
    Private identificationField() As Identification
    
    Private contractorIdField As String
    
    Private organizationIdField As String
    
    Private contactIdField As String
    
    Private permissionIdField As String
    
    Private permissionSerialNumberField As String
    
    Private confirmationIdField As String
    
    Private blockingInfoField As String
    
    Private externalResNrField As String
    
    ''' <summary>
    ''' Date is bracketed because it is a Visual Basic keyword; the XML element is still named Date.
    ''' </summary>
    Public Property [Date]() As Date
        Get
            Return Me.dateField
        End Get
        Set
            Me.dateField = value
        End Set
    End Property
    
    Public Property EffectiveDate() As Date
        Get
            Return Me.effectiveDateField
        End Get
        Set
            Me.effectiveDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EffectiveDateSpecified() As Boolean
        Get
            Return Me.effectiveDateFieldSpecified
        End Get
        Set
            Me.effectiveDateFieldSpecified = value
        End Set
    End Property
    
    Public Property IdOfDevice() As String
        Get
            Return Me.idOfDeviceField
        End Get
        Set
            Me.idOfDeviceField = value
        End Set
    End Property
    
    Public Property DeviceName() As String
        Get
            Return Me.deviceNameField
        End Get
        Set
            Me.deviceNameField = value
        End Set
    End Property
    
    Public Property UserName() As String
        Get
            Return Me.userNameField
        End Get
        Set
            Me.userNameField = value
        End Set
    End Property
    
    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set
            Me.productIdField = value
        End Set
    End Property
    
    Public Property ProductCategoryId() As String
        Get
            Return Me.productCategoryIdField
        End Get
        Set
            Me.productCategoryIdField = value
        End Set
    End Property
    
    Public Property PriceCategoryId() As String
        Get
            Return Me.priceCategoryIdField
        End Get
        Set
            Me.priceCategoryIdField = value
        End Set
    End Property
    
    Public Property ValidityCategoryId() As String
        Get
            Return Me.validityCategoryIdField
        End Get
        Set
            Me.validityCategoryIdField = value
        End Set
    End Property
    
    Public Property ConsumerCategoryId() As String
        Get
            Return Me.consumerCategoryIdField
        End Get
        Set
            Me.consumerCategoryIdField = value
        End Set
    End Property
    
    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set
            Me.startDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property StartDateSpecified() As Boolean
        Get
            Return Me.startDateFieldSpecified
        End Get
        Set
            Me.startDateFieldSpecified = value
        End Set
    End Property
    
    Public Property ValidityEndDate() As Date
        Get
            Return Me.validityEndDateField
        End Get
        Set
            Me.validityEndDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidityEndDateSpecified() As Boolean
        Get
            Return Me.validityEndDateFieldSpecified
        End Get
        Set
            Me.validityEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property OrderTotalPrice() As Price
        Get
            Return Me.orderTotalPriceField
        End Get
        Set
            Me.orderTotalPriceField = value
        End Set
    End Property
    
    Public Property OrderId() As String
        Get
            Return Me.orderIdField
        End Get
        Set
            Me.orderIdField = value
        End Set
    End Property
    
    Public Property TicketItemId() As String
        Get
            Return Me.ticketItemIdField
        End Get
        Set
            Me.ticketItemIdField = value
        End Set
    End Property
    
    Public Property Reason() As String
        Get
            Return Me.reasonField
        End Get
        Set
            Me.reasonField = value
        End Set
    End Property
    
    Public Property Depot() As Boolean
        Get
            Return Me.depotField
        End Get
        Set
            Me.depotField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DepotSpecified() As Boolean
        Get
            Return Me.depotFieldSpecified
        End Get
        Set
            Me.depotFieldSpecified = value
        End Set
    End Property
    
    Public Property PackageProduct() As Boolean
        Get
            Return Me.packageProductField
        End Get
        Set
            Me.packageProductField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PackageProductSpecified() As Boolean
        Get
            Return Me.packageProductFieldSpecified
        End Get
        Set
            Me.packageProductFieldSpecified = value
        End Set
    End Property
    
    Public Property BookingWithoutIdentification() As Boolean
        Get
            Return Me.bookingWithoutIdentificationField
        End Get
        Set
            Me.bookingWithoutIdentificationField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BookingWithoutIdentificationSpecified() As Boolean
        Get
            Return Me.bookingWithoutIdentificationFieldSpecified
        End Get
        Set
            Me.bookingWithoutIdentificationFieldSpecified = value
        End Set
    End Property
    
    Public Property PermissionLifeCycleState() As PermissionLifeCycleStateEnum
        Get
            Return Me.permissionLifeCycleStateField
        End Get
        Set
            Me.permissionLifeCycleStateField = value
        End Set
    End Property
    
    Public Property PermissionTransferState() As PermissionTransferStateEnum
        Get
            Return Me.permissionTransferStateField
        End Get
        Set
            Me.permissionTransferStateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PermissionTransferStateSpecified() As Boolean
        Get
            Return Me.permissionTransferStateFieldSpecified
        End Get
        Set
            Me.permissionTransferStateFieldSpecified = value
        End Set
    End Property
    
    Public Property CreatorCall() As PermissionLifeCycleCreatorCall
        Get
            Return Me.creatorCallField
        End Get
        Set
            Me.creatorCallField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CreatorCallSpecified() As Boolean
        Get
            Return Me.creatorCallFieldSpecified
        End Get
        Set
            Me.creatorCallFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Identification")>  _
    Public Property Identification() As Identification()
        Get
            Return Me.identificationField
        End Get
        Set
            Me.identificationField = value
        End Set
    End Property
    
    Public Property ContractorId() As String
        Get
            Return Me.contractorIdField
        End Get
        Set
            Me.contractorIdField = value
        End Set
    End Property
    
    Public Property OrganizationId() As String
        Get
            Return Me.organizationIdField
        End Get
        Set
            Me.organizationIdField = value
        End Set
    End Property
    
    Public Property ContactId() As String
        Get
            Return Me.contactIdField
        End Get
        Set
            Me.contactIdField = value
        End Set
    End Property
    
    Public Property PermissionId() As String
        Get
            Return Me.permissionIdField
        End Get
        Set
            Me.permissionIdField = value
        End Set
    End Property
    
    Public Property PermissionSerialNumber() As String
        Get
            Return Me.permissionSerialNumberField
        End Get
        Set
            Me.permissionSerialNumberField = value
        End Set
    End Property
    
    Public Property ConfirmationId() As String
        Get
            Return Me.confirmationIdField
        End Get
        Set
            Me.confirmationIdField = value
        End Set
    End Property
    
    Public Property BlockingInfo() As String
        Get
            Return Me.blockingInfoField
        End Get
        Set
            Me.blockingInfoField = value
        End Set
    End Property
    
    Public Property ExternalResNr() As String
        Get
            Return Me.externalResNrField
        End Get
        Set
            Me.externalResNrField = value
        End Set
    End Property
End Class

''' <summary>
''' Chooses one attribute to sort contact permissions by, plus an optional direction. When
''' AscendingSpecified is False, no Ascending element is sent at all.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactpermissiondata")>  _
Public Class ContactPermissionSortOrder
    
    ''' <summary>
    ''' Always serialized; a new instance names the enum's default member as its sort attribute.
    ''' </summary>
    Private sortOrderAttributeField As ContactPermissionSortOrderAttributeEnum
    
    Private ascendingField As Boolean
    
    ''' <summary>
    ''' Gives Ascending three states in the XML: absent, false and true.
    ''' </summary>
    Private ascendingFieldSpecified As Boolean
    
    Public Property SortOrderAttribute() As ContactPermissionSortOrderAttributeEnum
        Get
            Return Me.sortOrderAttributeField
        End Get
        Set
            Me.sortOrderAttributeField = value
        End Set
    End Property
    
    Public Property Ascending() As Boolean
        Get
            Return Me.ascendingField
        End Get
        Set
            Me.ascendingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AscendingSpecified() As Boolean
        Get
            Return Me.ascendingFieldSpecified
        End Get
        Set
            Me.ascendingFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Same shape as ContactPermissionSortOrder but bound to the contact messages namespace and its own
''' attribute enum, so the two are not interchangeable as types or as XML.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
Public Class ContactGroupSortOrder
    
    Private sortOrderAttributeField As ContactGroupSortOrderAttributeEnum
    
    Private ascendingField As Boolean
    
    Private ascendingFieldSpecified As Boolean
    
    Public Property SortOrderAttribute() As ContactGroupSortOrderAttributeEnum
        Get
            Return Me.sortOrderAttributeField
        End Get
        Set
            Me.sortOrderAttributeField = value
        End Set
    End Property
    
    Public Property Ascending() As Boolean
        Get
            Return Me.ascendingField
        End Get
        Set
            Me.ascendingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AscendingSpecified() As Boolean
        Get
            Return Me.ascendingFieldSpecified
        End Get
        Set
            Me.ascendingFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Third copy of the sort-order shape, for contacts. Among the shown types, only
''' ContactPagingRequest holds it.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
Public Class ContactSortOrder
    
    Private sortOrderAttributeField As ContactSortOrderAttributeEnum
    
    Private ascendingField As Boolean
    
    Private ascendingFieldSpecified As Boolean
    
    Public Property SortOrderAttribute() As ContactSortOrderAttributeEnum
        Get
            Return Me.sortOrderAttributeField
        End Get
        Set
            Me.sortOrderAttributeField = value
        End Set
    End Property
    
    Public Property Ascending() As Boolean
        Get
            Return Me.ascendingField
        End Get
        Set
            Me.ascendingField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AscendingSpecified() As Boolean
        Get
            Return Me.ascendingFieldSpecified
        End Get
        Set
            Me.ascendingFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Base paging request. The XmlInclude list registers the three shown subclasses, so a subclass
''' stored in a member typed PagingRequest, such as PermissionLifeCycleSearchCriteria.PagingRequest,
''' is written with xsi:type and read back as that subclass. Assigning a derived type that is not in
''' this list makes XmlSerializer throw when it serializes the object.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactPermissionPagingRequest)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactGroupPagingRequest)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContactPagingRequest)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
Public Class PagingRequest
    
    ''' <summary>
    ''' Integer with no Specified switch, so both paging values are always sent, as 0 when
    ''' unassigned. The setter accepts any Integer, including 0 or negative values.
    ''' </summary>
    Private blockSizeField As Integer
    
    Private firstRowField As Integer
    
    Public Property BlockSize() As Integer
        Get
            Return Me.blockSizeField
        End Get
        Set
            Me.blockSizeField = value
        End Set
    End Property
    
    Public Property FirstRow() As Integer
        Get
            Return Me.firstRowField
        End Get
        Set
            Me.firstRowField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds a sort order to the inherited paging values. XmlSerializer writes the base class's
''' BlockSize and FirstRow before SortOrder.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactpermissiondata")>  _
Public Class ContactPermissionPagingRequest
    Inherits PagingRequest
    
    ''' <summary>
    ''' When this is Nothing, no SortOrder element is written and only the paging values go out.
    ''' </summary>
    Private sortOrderField As ContactPermissionSortOrder
    
    Public Property SortOrder() As ContactPermissionSortOrder
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

''' <summary>
''' Same extension for contact groups, typed to ContactGroupSortOrder so that only sort attributes
''' of that enum can be requested.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
Public Class ContactGroupPagingRequest
    Inherits PagingRequest
    
    Private sortOrderField As ContactGroupSortOrder
    
    Public Property SortOrder() As ContactGroupSortOrder
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

''' <summary>
''' Same extension for contacts, typed to ContactSortOrder.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
Public Class ContactPagingRequest
    Inherits PagingRequest
    
    Private sortOrderField As ContactSortOrder
    
    Public Property SortOrder() As ContactSortOrder
        Get
            Return Me.sortOrderField
        End Get
        Set
            Me.sortOrderField = value
        End Set
    End Property
End Class

''' <summary>
''' Filter for looking up permission life-cycle records. String criteria are left out of the XML
''' when Nothing. The status and each of the four date bounds go out only when their Specified
''' switch is True, so an unassigned filter is never sent as a default date or enum value.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
Public Class PermissionLifeCycleSearchCriteria
    
    Private permissionIdField As String
    
    Private permissionSerialNumberField As String
    
    Private externalResNrField As String
    
    Private confirmationIdField As String
    
    Private ticketItemIdField As String
    
    Private orderIdField As String
    
    Private contactIdField As String
    
    ''' <summary>
    ''' Reuses PermissionLifeCycleStateEnum, the type of
    ''' PermissionLifeCycleItem.PermissionLifeCycleState, so a state read from one record can be
    ''' copied straight into a search.
    ''' </summary>
    Private permissionStatusField As PermissionLifeCycleStateEnum
    
    Private permissionStatusFieldSpecified As Boolean
    
    ''' <summary>
    ''' The validity and update ranges are two independent start/end pairs, and each bound is
    ''' optional on its own. An open-ended range is sent by setting just one bound, for example only
    ''' UpdateStartDate together with UpdateStartDateSpecified = True.
    ''' </summary>
    Private validityStartDateField As Date
    
    Private validityStartDateFieldSpecified As Boolean
    
    Private validityEndDateField As Date
    
    Private validityEndDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' Each of the four bounds must be set together with its own Specified flag; setting
    ''' UpdateEndDate without UpdateEndDateSpecified sends no end bound.
    ''' </summary>
    Private updateStartDateField As Date
    
    Private updateStartDateFieldSpecified As Boolean
    
    Private updateEndDateField As Date
    
    Private updateEndDateFieldSpecified As Boolean
    
    ''' <summary>
    ''' Declared as the base type. A ContactPermissionPagingRequest or another registered subclass
    ''' can be assigned here because of PagingRequest's XmlInclude list, and the XML then carries an
    ''' xsi:type marker. Nothing writes no paging element.
    ''' </summary>
    Private pagingRequestField As PagingRequest
    
    Public Property PermissionId() As String
        Get
            Return Me.permissionIdField
        End Get
        Set
            Me.permissionIdField = value
        End Set
    End Property
    
    Public Property PermissionSerialNumber() As String
        Get
            Return Me.permissionSerialNumberField
        End Get
        Set
            Me.permissionSerialNumberField = value
        End Set
    End Property
    
    Public Property ExternalResNr() As String
        Get
            Return Me.externalResNrField
        End Get
        Set
            Me.externalResNrField = value
        End Set
    End Property
    
    Public Property ConfirmationId() As String
        Get
            Return Me.confirmationIdField
        End Get
        Set
            Me.confirmationIdField = value
        End Set
    End Property
    
    Public Property TicketItemId() As String
        Get
            Return Me.ticketItemIdField
        End Get
        Set
            Me.ticketItemIdField = value
        End Set
    End Property
    
    Public Property OrderId() As String
        Get
            Return Me.orderIdField
        End Get
        Set
            Me.orderIdField = value
        End Set
    End Property
    
    Public Property ContactId() As String
        Get
            Return Me.contactIdField
        End Get
        Set
            Me.contactIdField = value
        End Set
    End Property
    
    Public Property PermissionStatus() As PermissionLifeCycleStateEnum
        Get
            Return Me.permissionStatusField
        End Get
        Set
            Me.permissionStatusField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PermissionStatusSpecified() As Boolean
        Get
            Return Me.permissionStatusFieldSpecified
        End Get
        Set
            Me.permissionStatusFieldSpecified = value
        End Set
    End Property
    
    Public Property ValidityStartDate() As Date
        Get
            Return Me.validityStartDateField
        End Get
        Set
            Me.validityStartDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidityStartDateSpecified() As Boolean
        Get
            Return Me.validityStartDateFieldSpecified
        End Get
        Set
            Me.validityStartDateFieldSpecified = value
        End Set
    End Property
    
    Public Property ValidityEndDate() As Date
        Get
            Return Me.validityEndDateField
        End Get
        Set
            Me.validityEndDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidityEndDateSpecified() As Boolean
        Get
            Return Me.validityEndDateFieldSpecified
        End Get
        Set
            Me.validityEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property UpdateStartDate() As Date
        Get
            Return Me.updateStartDateField
        End Get
        Set
            Me.updateStartDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UpdateStartDateSpecified() As Boolean
        Get
            Return Me.updateStartDateFieldSpecified
        End Get
        Set
            Me.updateStartDateFieldSpecified = value
        End Set
    End Property
    
    Public Property UpdateEndDate() As Date
        Get
            Return Me.updateEndDateField
        End Get
        Set
            Me.updateEndDateField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property UpdateEndDateSpecified() As Boolean
        Get
            Return Me.updateEndDateFieldSpecified
        End Get
        Set
            Me.updateEndDateFieldSpecified = value
        End Set
    End Property
    
    Public Property PagingRequest() As PagingRequest
        Get
            Return Me.pagingRequestField
        End Get
        Set
            Me.pagingRequestField = value
        End Set
    End Property
End Class

''' <summary>
''' One changed attribute inside a PropertyUpdateEntry: a key, a localized display name, and the
''' values before and after the change.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class PropertyChange
    
    Private nameField() As LocalizedText
    
    Private keyField As String
    
    Private beforeField As AttributeValue
    
    Private afterField As AttributeValue
    
    ''' <summary>
    ''' XmlArrayItem keeps a wrapper: Name is one list element whose items are LocalizedText
    ''' elements in the common data namespace. With IsNullable False, Nothing items are not written
    ''' as nil elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)>  _
    Public Property Name() As LocalizedText()
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Key() As String
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Before and After are separate references. Either may be Nothing, in which case only that
    ''' side's element is omitted.
    ''' </summary>
    Public Property Before() As AttributeValue
        Get
            Return Me.beforeField
        End Get
        Set
            Me.beforeField = value
        End Set
    End Property
    
    Public Property After() As AttributeValue
        Get
            Return Me.afterField
        End Get
        Set
            Me.afterField = value
        End Set
    End Property
End Class

''' <summary>
''' Common part of a permission history record: an entry id, a serial number and a timestamp.
''' XmlInclude registers AccessTransaction and PropertyUpdateEntry, so members typed as
''' PermissionHistoryEntry can hold either one and round-trip with xsi:type. The class is not
''' MustInherit, so a plain base entry can also be created.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AccessTransaction)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PropertyUpdateEntry)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class PermissionHistoryEntry
    
    Private historyEntryIdField As String
    
    Private serialNumberField As String
    
    ''' <summary>
    ''' Always written. The DateTime's Kind decides the text: a Utc value is written with Z, a Local
    ''' one with its offset, and an Unspecified one with no zone, so producers set the Kind they
    ''' mean.
    ''' </summary>
    Private timestampField As Date
    
    Public Property HistoryEntryId() As String
        Get
            Return Me.historyEntryIdField
        End Get
        Set
            Me.historyEntryIdField = value
        End Set
    End Property
    
    Public Property SerialNumber() As String
        Get
            Return Me.serialNumberField
        End Get
        Set
            Me.serialNumberField = value
        End Set
    End Property
    
    Public Property Timestamp() As Date
        Get
            Return Me.timestampField
        End Get
        Set
            Me.timestampField = value
        End Set
    End Property
End Class

''' <summary>
''' History entry for an access event. It adds the identifications used, localized gate and area
''' names, the AccessInfo and OperationMode enums, and Releases and Passages values to the inherited
''' id, serial number and timestamp.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class AccessTransaction
    Inherits PermissionHistoryEntry
    
    ''' <summary>
    ''' Unlike PermissionLifeCycleItem.Identification, this array is wrapped: one Identification
    ''' list element holds items in the common catalog data namespace.
    ''' </summary>
    Private identificationField() As Identification
    
    ''' <summary>
    ''' Each name is a list of LocalizedText items, so one gate or area can carry several texts;
    ''' Nothing omits the whole list element.
    ''' </summary>
    Private gateNameField() As LocalizedText
    
    Private enteredAreaNameField() As LocalizedText
    
    Private leftAreaNameField() As LocalizedText
    
    ''' <summary>
    ''' Optional through AccessInfoSpecified, while OperationMode below has no switch and is always
    ''' written.
    ''' </summary>
    Private accessInfoField As AccessInfoEnum
    
    Private accessInfoFieldSpecified As Boolean
    
    Private operationModeField As OperationModeEnum
    
    Private releasesField As String
    
    Private passagesField As String
    
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=False)>  _
    Public Property Identification() As Identification()
        Get
            Return Me.identificationField
        End Get
        Set
            Me.identificationField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)>  _
    Public Property GateName() As LocalizedText()
        Get
            Return Me.gateNameField
        End Get
        Set
            Me.gateNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)>  _
    Public Property EnteredAreaName() As LocalizedText()
        Get
            Return Me.enteredAreaNameField
        End Get
        Set
            Me.enteredAreaNameField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)>  _
    Public Property LeftAreaName() As LocalizedText()
        Get
            Return Me.leftAreaNameField
        End Get
        Set
            Me.leftAreaNameField = value
        End Set
    End Property
    
    Public Property AccessInfo() As AccessInfoEnum
        Get
            Return Me.accessInfoField
        End Get
        Set
            Me.accessInfoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AccessInfoSpecified() As Boolean
        Get
            Return Me.accessInfoFieldSpecified
        End Get
        Set
            Me.accessInfoFieldSpecified = value
        End Set
    End Property
    
    Public Property OperationMode() As OperationModeEnum
        Get
            Return Me.operationModeField
        End Get
        Set
            Me.operationModeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Held as String but mapped to the XSD integer type, so the number travels as text and whole
    ''' numbers wider than Integer or Long still fit. Callers parse it themselves, and a Nothing
    ''' value omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
    Public Property Releases() As String
        Get
            Return Me.releasesField
        End Get
        Set
            Me.releasesField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same mapping as Releases: String in code, XSD integer in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
    Public Property Passages() As String
        Get
            Return Me.passagesField
        End Get
        Set
            Me.passagesField = value
        End Set
    End Property
End Class

''' <summary>
''' History entry listing property changes. AccessTransactionId holds an id string, not an
''' AccessTransaction object, so any link to that transaction has to be made by comparing ids.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class PropertyUpdateEntry
    Inherits PermissionHistoryEntry
    
    Private accessTransactionIdField As String
    
    Private propertyField() As PropertyChange
    
    Public Property AccessTransactionId() As String
        Get
            Return Me.accessTransactionIdField
        End Get
        Set
            Me.accessTransactionIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Property is bracketed because it is a keyword. Each change is written as a flat sibling
    ''' element named Property, with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Property")>  _
    Public Property [Property]() As PropertyChange()
        Get
            Return Me.propertyField
        End Get
        Set
            Me.propertyField = value
        End Set
    End Property
End Class

''' <summary>
''' Carries a permission serial number and a ticket item id together with a data carrier descriptor.
''' All three are references, and any left Nothing is omitted from the XML.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class ReservedTicketPermissionNotification
    
    Private permissionSerialNumberField As String
    
    Private ticketItemIdField As String
    
    Private dataCarrierDescriptorField As DataCarrierDescriptor
    
    Public Property PermissionSerialNumber() As String
        Get
            Return Me.permissionSerialNumberField
        End Get
        Set
            Me.permissionSerialNumberField = value
        End Set
    End Property
    
    Public Property TicketItemId() As String
        Get
            Return Me.ticketItemIdField
        End Get
        Set
            Me.ticketItemIdField = value
        End Set
    End Property
    
    Public Property DataCarrierDescriptor() As DataCarrierDescriptor
        Get
            Return Me.dataCarrierDescriptorField
        End Get
        Set
            Me.dataCarrierDescriptorField = value
        End Set
    End Property
End Class

''' <summary>
''' Defined, consumed and remaining values for a location, each held as a separate Value. Nothing
''' here computes RemainingValue from the other two: with defined 10 and consumed 3, a remaining 7
''' appears only if the producer set it.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class ValueInfo
    
    Private locationNameField() As LocalizedText
    
    Private definedValueField As Value
    
    Private consumedValueField As Value
    
    Private remainingValueField As Value
    
    <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=False)>  _
    Public Property LocationName() As LocalizedText()
        Get
            Return Me.locationNameField
        End Get
        Set
            Me.locationNameField = value
        End Set
    End Property
    
    Public Property DefinedValue() As Value
        Get
            Return Me.definedValueField
        End Get
        Set
            Me.definedValueField = value
        End Set
    End Property
    
    Public Property ConsumedValue() As Value
        Get
            Return Me.consumedValueField
        End Get
        Set
            Me.consumedValueField = value
        End Set
    End Property
    
    Public Property RemainingValue() As Value
        Get
            Return Me.remainingValueField
        End Get
        Set
            Me.remainingValueField = value
        End Set
    End Property
End Class

''' <summary>
''' An amount paired with its unit; both are always serialized. Two amounts are only comparable when
''' their Unit matches, so check Unit before adding or subtracting Amount values.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
Public Class Value
    
    Private amountField As Decimal
    
    Private unitField As ValueUnitEnum
    
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
    
    Public Property Unit() As ValueUnitEnum
        Get
            Return Me.unitField
        End Get
        Set
            Me.unitField = value
        End Set
    End Property
End Class

''' <summary>
''' MustInherit, so only subclasses can be created. When reading XML, the serializer needs an
''' xsi:type naming one of the XmlInclude'd types to build an instance, because it cannot create the
''' abstract base.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SalesHistoryEntry)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AccessHistoryEntry)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public MustInherit Class HistoryEntry
    
    Private idField As String
    
    Private usageTimeField As Date
    
    ''' <summary>
    ''' Neither UsageTime nor Usage has a Specified partner, so both are always written, with
    ''' default values when unassigned.
    ''' </summary>
    Private usageField As UsageEnum
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property UsageTime() As Date
        Get
            Return Me.usageTimeField
        End Get
        Set
            Me.usageTimeField = value
        End Set
    End Property
    
    Public Property Usage() As UsageEnum
        Get
            Return Me.usageField
        End Get
        Set
            Me.usageField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds no members. As the shown concrete subclass, it is what gets instantiated for a
''' HistoryEntry, and its xsi:type marks the kind of entry in the XML.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata")>  _
Public Class SalesHistoryEntry
    Inherits HistoryEntry
End Class
End Namespace
