' Holds the data shapes that XmlSerializer turns into XML messages for a sales web service and
' fills back in from them. One group is order search criteria, with an extended subclass. The
' other is an order model: OrderItem can nest further OrderItem entries and is specialised into
' TicketOrderItem, which carries TicketItem entries, and PackageOrderItem, which carries
' sub-items. The classes only hold state. Values go in through setters, the serializer reads them
' through getters, and responses are read back through the setters. Most optional value-type
' members are paired with a Boolean flag ending in Specified, and that flag decides whether the
' element is written. Option Strict Off allows implicit narrowing conversions into these typed
' properties.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' Every member of this class is an optional filter that is simply stored and serialized; the
    ''' class itself applies none of them. Reference-type members left as Nothing produce no
    ''' element. Value-type members either pair with a Specified flag or carry a DefaultValue of
    ''' false. The XmlInclude attribute lets the serializer accept an OrderSearchCriteriaExt
    ''' wherever this type is declared and write it with an xsi:type marker, so the extra subclass
    ''' members travel too. Serializable additionally allows runtime serialization of the private
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderSearchCriteriaExt)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs"),  _
     System.Serializable()>  _
    Public Class OrderSearchCriteria
        
        ''' <summary>
        ''' Nested criteria object. When it is Nothing, no IdentificationSearchCriteria element is
        ''' written at all, so the receiver sees the absence of the element rather than an empty
        ''' one.
        ''' </summary>
        Private identificationSearchCriteriaField As IdentificationSearchCriteria
        
        ''' <summary>
        ''' For this and every other plain String member, XmlSerializer omits the element when the
        ''' value is Nothing but writes an empty element when the value is an empty string, so the
        ''' two cases reach the receiver differently.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' A Date cannot be Nothing, so an unset value stays Date.MinValue. Whether it is sent is
        ''' decided only by startDateFieldSpecified, never by the date itself.
        ''' </summary>
        Private startDateField As Date
        
        ''' <summary>
        ''' Worked case: setting StartDate alone leaves this flag False, so no StartDate element is
        ''' written and the request carries no lower bound. Setting the flag True with no date sends
        ''' Date.MinValue.
        ''' </summary>
        Private startDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Upper bound paired with endDateFieldSpecified. Nothing in this class checks that EndDate
        ''' falls after StartDate or that both flags are set together.
        ''' </summary>
        Private endDateField As Date
        
        ''' <summary>
        ''' Must be set True for EndDate to be serialized, exactly as with the start flag.
        ''' </summary>
        Private endDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' ContactId and the three contact ids that follow are independent strings. Setting one
        ''' never fills or clears another, and any combination can be sent.
        ''' </summary>
        Private contactIdField As String
        
        Private orderContactIdField As String
        
        Private orderItemContactIdField As String
        
        Private ticketItemContactIdField As String
        
        ''' <summary>
        ''' Sent only when not Nothing; an empty string still produces an empty ConfirmationNumber
        ''' element.
        ''' </summary>
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' This Boolean has a Specified partner, so it has three outcomes: flag False sends
        ''' nothing, while flag True sends an explicit true or an explicit false.
        ''' </summary>
        Private includeCancelationsAndCorrectionsField As Boolean
        
        ''' <summary>
        ''' Worked case: IncludeCancelationsAndCorrections = False with this flag True writes a
        ''' false element. With this flag False, nothing is written whatever the Boolean holds.
        ''' </summary>
        Private includeCancelationsAndCorrectionsFieldSpecified As Boolean
        
        ''' <summary>
        ''' The DefaultValue(false) on the property makes XmlSerializer skip the element whenever
        ''' the value equals false. This flag can therefore only ever be sent as true, unlike the
        ''' Specified-paired Booleans. The initializer keeps a fresh object equal to that default.
        ''' </summary>
        Private restrictToOwnSalesChannelField As Boolean = false
        
        ''' <summary>
        ''' Same rule as the sales-channel flag: it is written only when True, and a False value is
        ''' indistinguishable from not setting it.
        ''' </summary>
        Private restrictToOwnPointOfSaleField As Boolean = false
        
        ''' <summary>
        ''' Written only when True because of DefaultValue(false). It has no Specified partner, so
        ''' an explicit false cannot be sent.
        ''' </summary>
        Private restrictToUserField As Boolean = false
        
        ''' <summary>
        ''' Lower bound of the validity-start range. It is serialized only when
        ''' minValidityStartDateFieldSpecified is True.
        ''' </summary>
        Private minValidityStartDateField As Date
        
        ''' <summary>
        ''' Set to True when a value is meant to be sent. Reading XML that contains
        ''' MinValidityStartDate also sets it True.
        ''' </summary>
        Private minValidityStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Upper bound of the same range, gated by its own flag. The two bounds can be sent singly
        ''' or together, and their order is not checked here.
        ''' </summary>
        Private maxValidityStartDateField As Date
        
        ''' <summary>
        ''' Leaving this False drops MaxValidityStartDate from the request even if a date was
        ''' assigned.
        ''' </summary>
        Private maxValidityStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private paymentTransactionCodeField As String
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private voucherNumberField As String
        
        ''' <summary>
        ''' Because the property uses XmlElement("ProductId"), the array is written flat with no
        ''' wrapper element. A two-item array yields two sibling ProductId elements, and Nothing or
        ''' an empty array yields none.
        ''' </summary>
        Private productIdField() As String
        
        ''' <summary>
        ''' The three total amounts are separate Decimal values, each with its own Specified flag.
        ''' Sending one does not send the others, and no relation among them is computed here.
        ''' </summary>
        Private totalPriceAmountField As Decimal
        
        ''' <summary>
        ''' Gate for TotalPriceAmount. A Decimal of zero is still sent when this is True, so zero
        ''' and absent remain distinct.
        ''' </summary>
        Private totalPriceAmountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Gross total, serialized only when totalPriceAmountGrossFieldSpecified is True.
        ''' </summary>
        Private totalPriceAmountGrossField As Decimal
        
        ''' <summary>
        ''' Gate for TotalPriceAmountGross.
        ''' </summary>
        Private totalPriceAmountGrossFieldSpecified As Boolean
        
        ''' <summary>
        ''' Net total, serialized only when totalPriceAmountNetFieldSpecified is True.
        ''' </summary>
        Private totalPriceAmountNetField As Decimal
        
        ''' <summary>
        ''' Gate for TotalPriceAmountNet.
        ''' </summary>
        Private totalPriceAmountNetFieldSpecified As Boolean
        
        ''' <summary>
        ''' First and last name are independent optional strings, and either can be sent alone.
        ''' </summary>
        Private orderContactFirstNameField As String
        
        Private orderContactLastNameField As String
        
        ''' <summary>
        ''' This and the next two enum arrays are written flat like ProductId, one repeated element
        ''' per entry. Duplicate entries are written as they are, with no deduplication here.
        ''' </summary>
        Private deliveryModeField() As DeliveryModeEnum
        
        Private salesStatusField() As SalesStatusEnum
        
        Private permissionStatusField() As PermissionStatusEnum
        
        ''' <summary>
        ''' The three BaseAttribute arrays use XmlArrayItem, so each is written as a wrapper element
        ''' holding item elements in the catalog-data namespace. Nothing omits the wrapper, an empty
        ''' array writes an empty wrapper, and IsNullable:=false skips Nothing entries instead of
        ''' marking them nil.
        ''' </summary>
        Private orderAttributesField() As BaseAttribute
        
        Private orderItemAttributesField() As BaseAttribute
        
        Private ticketItemAttributesField() As BaseAttribute
        
        ''' <summary>
        ''' Paging settings travel as one nested element, omitted when Nothing.
        ''' </summary>
        Private pagingRequestField As OrderPagingRequest
        
        ''' <summary>
        ''' Ticket-production range start. It is kept separate from the ProductionStartDate that
        ''' OrderSearchCriteriaExt adds, and both are sent when both are flagged.
        ''' </summary>
        Private ticketProductionStartDateField As Date
        
        ''' <summary>
        ''' Gate for TicketProductionStartDate.
        ''' </summary>
        Private ticketProductionStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Ticket-production range end, gated by the next flag.
        ''' </summary>
        Private ticketProductionEndDateField As Date
        
        ''' <summary>
        ''' Gate for TicketProductionEndDate.
        ''' </summary>
        Private ticketProductionEndDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private permissionSerialNumberField As String
        
        ''' <summary>
        ''' Specified-paired Boolean, so like IncludeCancelationsAndCorrections it can send an
        ''' explicit false.
        ''' </summary>
        Private includeRefundsField As Boolean
        
        ''' <summary>
        ''' Gate for IncludeRefunds.
        ''' </summary>
        Private includeRefundsFieldSpecified As Boolean
        
        ''' <summary>
        ''' Serialized as an OrderIds wrapper whose children are each named Id and placed in the
        ''' common-data namespace, because of the XmlArrayItem on the property. The same layout
        ''' applies to OrderItemIds and TicketItemIds.
        ''' </summary>
        Private orderIdsField() As String
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private shiftIdField As String
        
        ''' <summary>
        ''' Same Id-item wrapper layout as orderIdsField, under an OrderItemIds element.
        ''' </summary>
        Private orderItemIdsField() As String
        
        ''' <summary>
        ''' Same Id-item wrapper layout, under a TicketItemIds element.
        ''' </summary>
        Private ticketItemIdsField() As String
        
        '''<remarks/>
        Public Property IdentificationSearchCriteria() As IdentificationSearchCriteria
            Get
                Return Me.identificationSearchCriteriaField
            End Get
            Set
                Me.identificationSearchCriteriaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StartDateSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself. XmlSerializer still consults it
                ' by its name pattern, reading it before writing StartDate and setting it True
                ' when a response contains StartDate. Every other ...Specified property in this
                ' file works the same way.
                Return Me.startDateFieldSpecified
            End Get
            Set
                Me.startDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set
                Me.endDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderContactId() As String
            Get
                Return Me.orderContactIdField
            End Get
            Set
                Me.orderContactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderItemContactId() As String
            Get
                Return Me.orderItemContactIdField
            End Get
            Set
                Me.orderItemContactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketItemContactId() As String
            Get
                Return Me.ticketItemContactIdField
            End Get
            Set
                Me.ticketItemContactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeCancelationsAndCorrections() As Boolean
            Get
                Return Me.includeCancelationsAndCorrectionsField
            End Get
            Set
                Me.includeCancelationsAndCorrectionsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeCancelationsAndCorrectionsSpecified() As Boolean
            Get
                Return Me.includeCancelationsAndCorrectionsFieldSpecified
            End Get
            Set
                Me.includeCancelationsAndCorrectionsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property RestrictToOwnSalesChannel() As Boolean
            Get
                ' At write time XmlSerializer compares this value with the DefaultValue of false
                ' and writes the element only when they differ.
                Return Me.restrictToOwnSalesChannelField
            End Get
            Set
                Me.restrictToOwnSalesChannelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property RestrictToOwnPointOfSale() As Boolean
            Get
                Return Me.restrictToOwnPointOfSaleField
            End Get
            Set
                Me.restrictToOwnPointOfSaleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property RestrictToUser() As Boolean
            Get
                Return Me.restrictToUserField
            End Get
            Set
                Me.restrictToUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MinValidityStartDate() As Date
            Get
                Return Me.minValidityStartDateField
            End Get
            Set
                Me.minValidityStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinValidityStartDateSpecified() As Boolean
            Get
                Return Me.minValidityStartDateFieldSpecified
            End Get
            Set
                Me.minValidityStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaxValidityStartDate() As Date
            Get
                Return Me.maxValidityStartDateField
            End Get
            Set
                Me.maxValidityStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxValidityStartDateSpecified() As Boolean
            Get
                Return Me.maxValidityStartDateFieldSpecified
            End Get
            Set
                Me.maxValidityStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentTransactionCode() As String
            Get
                Return Me.paymentTransactionCodeField
            End Get
            Set
                Me.paymentTransactionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VoucherNumber() As String
            Get
                Return Me.voucherNumberField
            End Get
            Set
                Me.voucherNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ProductId")>  _
        Public Property ProductId() As String()
            Get
                ' The getter hands out the stored array itself, so editing an element of the
                ' returned array changes this criteria object without going through the setter.
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalPriceAmount() As Decimal
            Get
                Return Me.totalPriceAmountField
            End Get
            Set
                Me.totalPriceAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TotalPriceAmountSpecified() As Boolean
            Get
                Return Me.totalPriceAmountFieldSpecified
            End Get
            Set
                Me.totalPriceAmountFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalPriceAmountGross() As Decimal
            Get
                Return Me.totalPriceAmountGrossField
            End Get
            Set
                Me.totalPriceAmountGrossField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TotalPriceAmountGrossSpecified() As Boolean
            Get
                Return Me.totalPriceAmountGrossFieldSpecified
            End Get
            Set
                Me.totalPriceAmountGrossFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalPriceAmountNet() As Decimal
            Get
                Return Me.totalPriceAmountNetField
            End Get
            Set
                Me.totalPriceAmountNetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TotalPriceAmountNetSpecified() As Boolean
            Get
                Return Me.totalPriceAmountNetFieldSpecified
            End Get
            Set
                Me.totalPriceAmountNetFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderContactFirstName() As String
            Get
                Return Me.orderContactFirstNameField
            End Get
            Set
                Me.orderContactFirstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderContactLastName() As String
            Get
                Return Me.orderContactLastNameField
            End Get
            Set
                Me.orderContactLastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DeliveryMode")>  _
        Public Property DeliveryMode() As DeliveryModeEnum()
            Get
                Return Me.deliveryModeField
            End Get
            Set
                Me.deliveryModeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SalesStatus")>  _
        Public Property SalesStatus() As SalesStatusEnum()
            Get
                Return Me.salesStatusField
            End Get
            Set
                Me.salesStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PermissionStatus")>  _
        Public Property PermissionStatus() As PermissionStatusEnum()
            Get
                Return Me.permissionStatusField
            End Get
            Set
                Me.permissionStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property OrderAttributes() As BaseAttribute()
            Get
                Return Me.orderAttributesField
            End Get
            Set
                Me.orderAttributesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property OrderItemAttributes() As BaseAttribute()
            Get
                Return Me.orderItemAttributesField
            End Get
            Set
                Me.orderItemAttributesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property TicketItemAttributes() As BaseAttribute()
            Get
                Return Me.ticketItemAttributesField
            End Get
            Set
                Me.ticketItemAttributesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingRequest() As OrderPagingRequest
            Get
                Return Me.pagingRequestField
            End Get
            Set
                Me.pagingRequestField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketProductionStartDate() As Date
            Get
                Return Me.ticketProductionStartDateField
            End Get
            Set
                Me.ticketProductionStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketProductionStartDateSpecified() As Boolean
            Get
                Return Me.ticketProductionStartDateFieldSpecified
            End Get
            Set
                Me.ticketProductionStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketProductionEndDate() As Date
            Get
                Return Me.ticketProductionEndDateField
            End Get
            Set
                Me.ticketProductionEndDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketProductionEndDateSpecified() As Boolean
            Get
                Return Me.ticketProductionEndDateFieldSpecified
            End Get
            Set
                Me.ticketProductionEndDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionSerialNumber() As String
            Get
                Return Me.permissionSerialNumberField
            End Get
            Set
                Me.permissionSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeRefunds() As Boolean
            Get
                Return Me.includeRefundsField
            End Get
            Set
                Me.includeRefundsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludeRefundsSpecified() As Boolean
            Get
                Return Me.includeRefundsFieldSpecified
            End Get
            Set
                Me.includeRefundsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property OrderIds() As String()
            Get
                Return Me.orderIdsField
            End Get
            Set
                Me.orderIdsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShiftId() As String
            Get
                Return Me.shiftIdField
            End Get
            Set
                Me.shiftIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property OrderItemIds() As String()
            Get
                Return Me.orderItemIdsField
            End Get
            Set
                Me.orderItemIdsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property TicketItemIds() As String()
            Get
                Return Me.ticketItemIdsField
            End Get
            Set
                Me.ticketItemIdsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs"),  _
     System.Serializable()>  _
    Public Class OrderSearchCriteriaExt
        Inherits OrderSearchCriteria
        
        ''' <summary>
        ''' OrderSearchCriteriaExt extends the criteria with two restriction flags and a production
        ''' date range. XmlSerializer writes the inherited members first and these after them. An
        ''' instance can be sent wherever OrderSearchCriteria is declared because the base class
        ''' names it in XmlInclude.
        ''' </summary>
        Private restrictToReservationsField As Boolean = false
        
        ''' <summary>
        ''' Like restrictToReservationsField, this is written only when True. Nothing in this class
        ''' stops both restriction flags from being True at once.
        ''' </summary>
        Private restrictToNormalOrdersField As Boolean = false
        
        ''' <summary>
        ''' Production range start, sent only when productionStartDateFieldSpecified is True. It is
        ''' independent of the inherited ticket-production dates.
        ''' </summary>
        Private productionStartDateField As Date
        
        ''' <summary>
        ''' Gate for ProductionStartDate.
        ''' </summary>
        Private productionStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Production range end, gated by productionEndDateFieldSpecified.
        ''' </summary>
        Private productionEndDateField As Date
        
        ''' <summary>
        ''' Gate for ProductionEndDate.
        ''' </summary>
        Private productionEndDateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property RestrictToReservations() As Boolean
            Get
                Return Me.restrictToReservationsField
            End Get
            Set
                Me.restrictToReservationsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property RestrictToNormalOrders() As Boolean
            Get
                Return Me.restrictToNormalOrdersField
            End Get
            Set
                Me.restrictToNormalOrdersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductionStartDate() As Date
            Get
                Return Me.productionStartDateField
            End Get
            Set
                Me.productionStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProductionStartDateSpecified() As Boolean
            Get
                Return Me.productionStartDateFieldSpecified
            End Get
            Set
                Me.productionStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductionEndDate() As Date
            Get
                Return Me.productionEndDateField
            End Get
            Set
                Me.productionEndDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProductionEndDateSpecified() As Boolean
            Get
                Return Me.productionEndDateFieldSpecified
            End Get
            Set
                Me.productionEndDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata"),  _
     System.Serializable()>  _
    Public Class OrderElement
        
        ''' <summary>
        ''' OrderElement is a flat record: an Id, a ParentId string, an optional SortOrder and an
        ''' ElementType. Nothing here checks that ParentId matches the Id of any other element.
        ''' </summary>
        Private idField As String
        
        Private parentIdField As String
        
        ''' <summary>
        ''' A Short holds -32768 to 32767. With Option Strict Off, assigning a larger Integer
        ''' compiles but raises an OverflowException at run time under default overflow checking.
        ''' </summary>
        Private sortOrderField As Short
        
        ''' <summary>
        ''' SortOrder is sent only when this is True, so an unsorted element can be told apart from
        ''' one with SortOrder zero.
        ''' </summary>
        Private sortOrderFieldSpecified As Boolean
        
        ''' <summary>
        ''' This member has no Specified partner, so it is always written. If never set, it carries
        ''' the enum's zero value.
        ''' </summary>
        Private elementTypeField As OrderElementTypeEnum
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentId() As String
            Get
                Return Me.parentIdField
            End Get
            Set
                Me.parentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SortOrder() As Short
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ElementType() As OrderElementTypeEnum
            Get
                Return Me.elementTypeField
            End Get
            Set
                Me.elementTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata"),  _
     System.Serializable()>  _
    Public Class TicketItem
        
        ''' <summary>
        ''' TicketItem stores one ticket's identifications, permission and status data, history,
        ''' version and links to other ticket items. TicketOrderItem holds these in its TicketItems
        ''' array. Members without a Specified flag, such as IsBookingWithoutIdentification, are
        ''' always serialized.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Written as an Identifications wrapper with items in the catalog-data namespace; Nothing
        ''' entries are skipped because IsNullable is false.
        ''' </summary>
        Private identificationsField() As Identification
        
        ''' <summary>
        ''' This Boolean has no Specified flag and no DefaultValue, so it is always written, and as
        ''' false when never set.
        ''' </summary>
        Private isBookingWithoutIdentificationField As Boolean
        
        Private permissionIdField As String
        
        Private permissionSerialNumberField As String
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private contactIdField As String
        
        ''' <summary>
        ''' Sent only when permissionStatusFieldSpecified is True. After reading a response that
        ''' lacks it, the value stays the enum's zero value and the flag stays False.
        ''' </summary>
        Private permissionStatusField As PermissionStatusEnum
        
        ''' <summary>
        ''' Gate for PermissionStatus.
        ''' </summary>
        Private permissionStatusFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same presence rule as PermissionStatus, using its own flag.
        ''' </summary>
        Private salesStatusField As SalesStatusEnum
        
        ''' <summary>
        ''' Gate for SalesStatus.
        ''' </summary>
        Private salesStatusFieldSpecified As Boolean
        
        ''' <summary>
        ''' Attribute items in the catalog-data namespace inside an Attributes wrapper; Nothing
        ''' entries are skipped.
        ''' </summary>
        Private attributesField() As Attribute
        
        ''' <summary>
        ''' History entries inside an OrderStateHistories wrapper; Nothing entries are skipped
        ''' rather than written as nil.
        ''' </summary>
        Private orderStateHistoriesField() As OrderStateHistory
        
        ''' <summary>
        ''' Replacement entries in their own wrapper; the same Nothing-skipping rule applies.
        ''' </summary>
        Private identificationReplacementsField() As IdentificationReplacement
        
        ''' <summary>
        ''' If a response has no Version element, this stays 0 and versionFieldSpecified stays
        ''' False. Check the flag before treating 0 as a real version.
        ''' </summary>
        Private versionField As Integer
        
        ''' <summary>
        ''' Gate for Version, both when writing and as a presence marker after reading.
        ''' </summary>
        Private versionFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when identificationStatusFieldSpecified is True.
        ''' </summary>
        Private identificationStatusField As IdentificationStatusEnum
        
        ''' <summary>
        ''' Gate for IdentificationStatus.
        ''' </summary>
        Private identificationStatusFieldSpecified As Boolean
        
        ''' <summary>
        ''' OriginalTicketItemId and NextTicketItemId are plain strings; this class never resolves
        ''' them to TicketItem objects or checks that they point anywhere.
        ''' </summary>
        Private originalTicketItemIdField As String
        
        Private nextTicketItemIdField As String
        
        ''' <summary>
        ''' Same Short range and Specified rule as OrderElement's sort order.
        ''' </summary>
        Private sortOrderField As Short
        
        ''' <summary>
        ''' Gate for SortOrder.
        ''' </summary>
        Private sortOrderFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                Return Me.identificationsField
            End Get
            Set
                Me.identificationsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsBookingWithoutIdentification() As Boolean
            Get
                Return Me.isBookingWithoutIdentificationField
            End Get
            Set
                Me.isBookingWithoutIdentificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionId() As String
            Get
                Return Me.permissionIdField
            End Get
            Set
                Me.permissionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionSerialNumber() As String
            Get
                Return Me.permissionSerialNumberField
            End Get
            Set
                Me.permissionSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionStatus() As PermissionStatusEnum
            Get
                Return Me.permissionStatusField
            End Get
            Set
                Me.permissionStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PermissionStatusSpecified() As Boolean
            Get
                Return Me.permissionStatusFieldSpecified
            End Get
            Set
                Me.permissionStatusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesStatus() As SalesStatusEnum
            Get
                Return Me.salesStatusField
            End Get
            Set
                Me.salesStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SalesStatusSpecified() As Boolean
            Get
                Return Me.salesStatusFieldSpecified
            End Get
            Set
                Me.salesStatusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderStateHistories() As OrderStateHistory()
            Get
                Return Me.orderStateHistoriesField
            End Get
            Set
                Me.orderStateHistoriesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property IdentificationReplacements() As IdentificationReplacement()
            Get
                Return Me.identificationReplacementsField
            End Get
            Set
                Me.identificationReplacementsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VersionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationStatus() As IdentificationStatusEnum
            Get
                Return Me.identificationStatusField
            End Get
            Set
                Me.identificationStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IdentificationStatusSpecified() As Boolean
            Get
                Return Me.identificationStatusFieldSpecified
            End Get
            Set
                Me.identificationStatusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalTicketItemId() As String
            Get
                Return Me.originalTicketItemIdField
            End Get
            Set
                Me.originalTicketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NextTicketItemId() As String
            Get
                Return Me.nextTicketItemIdField
            End Get
            Set
                Me.nextTicketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SortOrder() As Short
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata"),  _
     System.Serializable()>  _
    Public Class IdentificationType
        
        ''' <summary>
        ''' IdentificationType pairs a Name with localized descriptions. OrderItem references it
        ''' through its IdentificationType property.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Each LocalizedText is an item inside a Description wrapper, and Nothing entries are
        ''' skipped.
        ''' </summary>
        Private descriptionField() As LocalizedText
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketOrderItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageOrderItem)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata"),  _
     System.Serializable()>  _
    Public Class OrderItem
        
        ''' <summary>
        ''' OrderItem is the base line of an order. Its OrderItems array can nest further items to
        ''' any depth. Because of the XmlInclude attributes, any slot typed OrderItem may hold a
        ''' TicketOrderItem or a PackageOrderItem, and that instance is written with an xsi:type
        ''' marker so it is read back as the subclass.
        ''' </summary>
        Private idField As String
        
        Private productIdField As String
        
        Private contactIdField As String
        
        ''' <summary>
        ''' UnitPrice, BaseUnitPrice and LinePrice are separate Price references. No member here
        ''' derives one from another, so each holds whatever was set or read.
        ''' </summary>
        Private unitPriceField As Price
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private ruleIdField As String
        
        ''' <summary>
        ''' Quantity has no Specified flag, so it is always written, and as 0 when never set. Being
        ''' unsigned, it cannot hold a negative count, and converting a negative number into it
        ''' raises an OverflowException under default overflow checking.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' Sent only when discountFieldSpecified is True, so a zero discount and no discount stay
        ''' distinguishable.
        ''' </summary>
        Private discountField As Decimal
        
        ''' <summary>
        ''' Gate for Discount.
        ''' </summary>
        Private discountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Attribute items in the catalog-data namespace within an Attributes wrapper; Nothing
        ''' entries are skipped.
        ''' </summary>
        Private attributesField() As Attribute
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        ''' <summary>
        ''' Child items nest recursively. An item that reaches itself through this array forms a
        ''' cycle, which makes XmlSerializer stop with an InvalidOperationException instead of
        ''' writing forever.
        ''' </summary>
        Private orderItemsField() As OrderItem
        
        ''' <summary>
        ''' Plain string; nothing here looks up the item it names.
        ''' </summary>
        Private originalOrderItemIdField As String
        
        ''' <summary>
        ''' Unsigned like Quantity, but gated by cancelationQuantityFieldSpecified, so it is sent
        ''' only when that flag is True. No relation to Quantity is checked here.
        ''' </summary>
        Private cancelationQuantityField As ULong
        
        ''' <summary>
        ''' Gate for CancelationQuantity.
        ''' </summary>
        Private cancelationQuantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when salesStatusFieldSpecified is True.
        ''' </summary>
        Private salesStatusField As SalesStatusEnum
        
        ''' <summary>
        ''' Gate for SalesStatus.
        ''' </summary>
        Private salesStatusFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when orderTypeFieldSpecified is True; otherwise it keeps the enum's zero value
        ''' unsent.
        ''' </summary>
        Private orderTypeField As OrderTypeEnum
        
        ''' <summary>
        ''' Gate for OrderType.
        ''' </summary>
        Private orderTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' History entries inside an OrderStateHistories wrapper, with Nothing entries skipped.
        ''' </summary>
        Private orderStateHistoriesField() As OrderStateHistory
        
        ''' <summary>
        ''' Same presence rule as TicketItem's version: read versionFieldSpecified before trusting a
        ''' 0.
        ''' </summary>
        Private versionField As Integer
        
        ''' <summary>
        ''' Gate for Version.
        ''' </summary>
        Private versionFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested IdentificationType element, omitted when Nothing.
        ''' </summary>
        Private identificationTypeField As IdentificationType
        
        ''' <summary>
        ''' Short-ranged sort position, sent only when sortOrderFieldSpecified is True.
        ''' </summary>
        Private sortOrderField As Short
        
        ''' <summary>
        ''' Gate for SortOrder.
        ''' </summary>
        Private sortOrderFieldSpecified As Boolean
        
        ''' <summary>
        ''' Price reference, written as a nested element only when not Nothing.
        ''' </summary>
        Private baseUnitPriceField As Price
        
        ''' <summary>
        ''' With DefaultValue(false), IsManualPrice is written only when True. Reading XML without
        ''' it leaves this initializer's false in place.
        ''' </summary>
        Private isManualPriceField As Boolean = false
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private contractReservationIdField As String
        
        ''' <summary>
        ''' Price reference, written as a nested element only when not Nothing.
        ''' </summary>
        Private linePriceField As Price
        
        ''' <summary>
        ''' Plain optional string, omitted when Nothing.
        ''' </summary>
        Private descriptionField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitPrice() As Price
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RuleId() As String
            Get
                Return Me.ruleIdField
            End Get
            Set
                Me.ruleIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Discount() As Decimal
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DiscountSpecified() As Boolean
            Get
                Return Me.discountFieldSpecified
            End Get
            Set
                Me.discountFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderItems() As OrderItem()
            Get
                Return Me.orderItemsField
            End Get
            Set
                Me.orderItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalOrderItemId() As String
            Get
                Return Me.originalOrderItemIdField
            End Get
            Set
                Me.originalOrderItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancelationQuantity() As ULong
            Get
                Return Me.cancelationQuantityField
            End Get
            Set
                Me.cancelationQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CancelationQuantitySpecified() As Boolean
            Get
                Return Me.cancelationQuantityFieldSpecified
            End Get
            Set
                Me.cancelationQuantityFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesStatus() As SalesStatusEnum
            Get
                Return Me.salesStatusField
            End Get
            Set
                Me.salesStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SalesStatusSpecified() As Boolean
            Get
                Return Me.salesStatusFieldSpecified
            End Get
            Set
                Me.salesStatusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderType() As OrderTypeEnum
            Get
                Return Me.orderTypeField
            End Get
            Set
                Me.orderTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderTypeSpecified() As Boolean
            Get
                Return Me.orderTypeFieldSpecified
            End Get
            Set
                Me.orderTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderStateHistories() As OrderStateHistory()
            Get
                Return Me.orderStateHistoriesField
            End Get
            Set
                Me.orderStateHistoriesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VersionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationType() As IdentificationType
            Get
                Return Me.identificationTypeField
            End Get
            Set
                Me.identificationTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SortOrder() As Short
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseUnitPrice() As Price
            Get
                Return Me.baseUnitPriceField
            End Get
            Set
                Me.baseUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property IsManualPrice() As Boolean
            Get
                Return Me.isManualPriceField
            End Get
            Set
                Me.isManualPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContractReservationId() As String
            Get
                Return Me.contractReservationIdField
            End Get
            Set
                Me.contractReservationIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LinePrice() As Price
            Get
                Return Me.linePriceField
            End Get
            Set
                Me.linePriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata"),  _
     System.Serializable()>  _
    Public Class TicketOrderItem
        Inherits OrderItem
        
        ''' <summary>
        ''' TicketOrderItem adds validity, depot, value, permission type, the list of individual
        ''' TicketItem entries and a refund price to OrderItem. XmlSerializer writes the inherited
        ''' OrderItem members first and these after them.
        ''' </summary>
        Private validFromField As Date
        
        ''' <summary>
        ''' ValidFrom is sent only when this is True; otherwise the receiver gets no ValidFrom at
        ''' all.
        ''' </summary>
        Private validFromFieldSpecified As Boolean
        
        ''' <summary>
        ''' No Specified flag and no DefaultValue, so IsDepotTicket is always written, and as false
        ''' when never set.
        ''' </summary>
        Private isDepotTicketField As Boolean
        
        ''' <summary>
        ''' Nested Value element, omitted when Nothing.
        ''' </summary>
        Private valueField As Value
        
        ''' <summary>
        ''' Sent only when permissionTypeFieldSpecified is True.
        ''' </summary>
        Private permissionTypeField As PermissionTypeEnum
        
        ''' <summary>
        ''' Gate for PermissionType.
        ''' </summary>
        Private permissionTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' TicketItem entries inside a TicketItems wrapper, with Nothing entries skipped. No member
        ''' here ties their number to the inherited Quantity.
        ''' </summary>
        Private ticketItemsField() As TicketItem
        
        ''' <summary>
        ''' Price reference, written only when not Nothing. Nothing in this class calculates it.
        ''' </summary>
        Private calculatedRefundPriceField As Price
        
        '''<remarks/>
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidFromSpecified() As Boolean
            Get
                Return Me.validFromFieldSpecified
            End Get
            Set
                Me.validFromFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDepotTicket() As Boolean
            Get
                Return Me.isDepotTicketField
            End Get
            Set
                Me.isDepotTicketField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As Value
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this setter, value resolves to the setter's implicit parameter, not to
                ' the Value type or to this property, so the assignment stores the incoming
                ' object.
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionType() As PermissionTypeEnum
            Get
                Return Me.permissionTypeField
            End Get
            Set
                Me.permissionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PermissionTypeSpecified() As Boolean
            Get
                Return Me.permissionTypeFieldSpecified
            End Get
            Set
                Me.permissionTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property TicketItems() As TicketItem()
            Get
                Return Me.ticketItemsField
            End Get
            Set
                Me.ticketItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalculatedRefundPrice() As Price
            Get
                Return Me.calculatedRefundPriceField
            End Get
            Set
                Me.calculatedRefundPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata"),  _
     System.Serializable()>  _
    Public Class PackageOrderItem
        Inherits OrderItem
        
        ''' <summary>
        ''' PackageOrderItem adds PackageOrderSubItems, a second OrderItem array separate from the
        ''' inherited OrderItems. Both arrays are serialized under their own wrapper elements, and
        ''' the entries may be any OrderItem subclass.
        ''' </summary>
        Private packageOrderSubItemsField() As OrderItem
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PackageOrderSubItems() As OrderItem()
            Get
                Return Me.packageOrderSubItemsField
            End Get
            Set
                Me.packageOrderSubItemsField = value
            End Set
        End Property
    End Class
    
End Namespace
