' Defines the request and response bodies that a SOAP client exchanges with the permission
' service; each is a plain property bag that XmlSerializer turns into XML elements in the message
' namespace and reads back again. Requests carry a contractor id plus selection or change data,
' and responses carry result flags, result lists, paging data or an execution token. Optional
' value-type fields are paired with a Boolean ...Specified property. The serializer reads that
' property to decide whether the element is written at all, so callers must set both. Where a
' permission can be named by either an id or a serial number, a choice-identifier enum decides
' which element name the string is written under. No class checks or computes anything, and each
' accessor only reads or writes its backing field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService
    
    ''' <summary>
    ''' Request for a contractor's permissions, narrowed by a data carrier, an optional start/end
    ''' window and a validity filter. AnonymousType makes XmlSerializer describe this type inline
    ''' under its element instead of as a named schema type, and every property becomes a child
    ''' element in the message namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionsRequest
        
        ''' <summary>
        ''' A Nothing value makes the serializer leave the ContractorId element out entirely,
        ''' because reference-type members that are Nothing are skipped rather than written as empty
        ''' or nil elements.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Serialized as a nested DataCarrier element built from that type's own members; Nothing
        ''' omits the element, and the request then carries no carrier filter in its XML.
        ''' </summary>
        Private dataCarrierField As DataCarrier
        
        ''' <summary>
        ''' Starts as Date.MinValue, but that default only reaches the XML if
        ''' startDateFieldSpecified is also True, so an unset date is never sent by accident.
        ''' </summary>
        Private startDateField As Date
        
        ''' <summary>
        ''' Backs StartDateSpecified; on writing, the serializer checks it before emitting
        ''' StartDate, and on reading it is set to True only when a StartDate element was present.
        ''' </summary>
        Private startDateFieldSpecified As Boolean
        
        Private endDateField As Date
        
        Private endDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has no Specified partner, so this element is always written; a request whose caller
        ''' never touches it still sends OnlyValidOnes as False.
        ''' </summary>
        Private onlyValidOnesField As Boolean
        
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
        Public Property DataCarrier() As DataCarrier
            Get
                Return Me.dataCarrierField
            End Get
            Set
                Me.dataCarrierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                ' Assigning a date here does not by itself send it. For example, StartDate set to
                ' any date with StartDateSpecified left False produces XML with no StartDate
                ' element at all.
                Me.startDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StartDateSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag from becoming an element of its own; the serializer
                ' uses it only as the switch for StartDate, by the Name + "Specified" naming rule.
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
                ' The end date is independent of the start date: a caller can send only EndDate by
                ' setting EndDateSpecified True and leaving StartDateSpecified False.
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
                ' Must be set True alongside EndDate for the end of the window to appear in the
                ' request.
                Me.endDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OnlyValidOnes() As Boolean
            Get
                Return Me.onlyValidOnesField
            End Get
            Set
                ' Because the element is always written, False here is an explicit value sent to
                ' the service, not an absent filter.
                Me.onlyValidOnesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionsResponse
        
        ''' <summary>
        ''' Serialized as a Permissions wrapper whose child entries belong to the permission-data
        ''' namespace, not the message namespace. A missing wrapper leaves this Nothing, while an
        ''' empty wrapper yields an empty array.
        ''' </summary>
        Private permissionsField() As PermissionInfo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata", IsNullable:=false)>  _
        Public Property Permissions() As PermissionInfo()
            Get
                ' Callers that loop over the result must check for Nothing first, since a response
                ' without the wrapper element never assigns this field.
                Return Me.permissionsField
            End Get
            Set
                Me.permissionsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionHistoryRequest
        
        ''' <summary>
        ''' Request for the change history of one permission, identified by contractor id and serial
        ''' number, within an optional From/To window.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Unlike the block and update requests, this one has no choice between a permission id and
        ''' a serial number; only the serial-number form can be sent.
        ''' </summary>
        Private serialNumberField As String
        
        ''' <summary>
        ''' Defaults to Date.MinValue and is written only when fromFieldSpecified is True.
        ''' </summary>
        Private fromField As Date
        
        ''' <summary>
        ''' Leaving both this and toFieldSpecified False sends neither From nor To, so the XML
        ''' carries no window bounds at all.
        ''' </summary>
        Private fromFieldSpecified As Boolean
        
        Private toField As Date
        
        Private toFieldSpecified As Boolean
        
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
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property From() As Date
            Get
                Return Me.fromField
            End Get
            Set
                ' Set FromSpecified to True as well, or this value stays local to the object and
                ' never reaches the request XML.
                Me.fromField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FromSpecified() As Boolean
            Get
                Return Me.fromFieldSpecified
            End Get
            Set
                Me.fromFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [To]() As Date
            Get
                ' The property is declared as [To] because To is a Visual Basic keyword; the
                ' brackets only escape the name, and the element is still written as To.
                Return Me.toField
            End Get
            Set
                ' Like From, this value is sent only when ToSpecified is True.
                Me.toField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ToSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag out of the XML; the serializer pairs it with [To] by
                ' name and consults it before writing.
                Return Me.toFieldSpecified
            End Get
            Set
                Me.toFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionHistoryResponse
        
        ''' <summary>
        ''' Each history entry is written as an element named Entry, set by XmlArrayItem and placed
        ''' in the permission-data namespace, inside a PermissionHistory wrapper. Renaming the
        ''' property would change only the wrapper name, not Entry.
        ''' </summary>
        Private permissionHistoryField() As PermissionHistoryEntry
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Entry", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata", IsNullable:=false)>  _
        Public Property PermissionHistory() As PermissionHistoryEntry()
            Get
                ' Nothing when the response carried no PermissionHistory wrapper, so readers must
                ' guard before indexing or iterating.
                Return Me.permissionHistoryField
            End Get
            Set
                Me.permissionHistoryField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionInfoRequest
        
        ''' <summary>
        ''' Request for the details of a single permission; both keys are plain strings, and either
        ''' one set to Nothing is omitted from the XML rather than sent empty.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' The permission is addressed by serial number only; there is no id alternative or choice
        ''' enum in this request.
        ''' </summary>
        Private serialNumberField As String
        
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
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetPermissionLifeCycleResponse
        
        ''' <summary>
        ''' Each list entry is written as an element named Items in the permission-data namespace
        ''' inside a PermissionLifeCycleList wrapper; the name comes from XmlArrayItem, not from the
        ''' entry type.
        ''' </summary>
        Private permissionLifeCycleListField() As PermissionLifeCycleItem
        
        ''' <summary>
        ''' Read from a sibling PagingResult element next to the list; stays Nothing when the
        ''' response has no such element.
        ''' </summary>
        Private pagingResultField As PagingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Items", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissiondata", IsNullable:=false)>  _
        Public Property PermissionLifeCycleList() As PermissionLifeCycleItem()
            Get
                Return Me.permissionLifeCycleListField
            End Get
            Set
                Me.permissionLifeCycleListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetIdentificationInfoRequest
        
        ''' <summary>
        ''' Request for information about an identification, scoped to one contractor and optionally
        ''' limited to active permissions.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Written as a nested Identification element; Nothing drops it from the request.
        ''' </summary>
        Private identificationField As Identification
        
        ''' <summary>
        ''' Unlike OnlyValidOnes in GetPermissionsRequest, this flag is optional: with
        ''' onlyActivePermissionsFieldSpecified False no element is sent, so setting this to True
        ''' alone has no effect on the XML.
        ''' </summary>
        Private onlyActivePermissionsField As Boolean
        
        ''' <summary>
        ''' Backs OnlyActivePermissionsSpecified and must be True for OnlyActivePermissions to be
        ''' written; it is set True on reading when the element is present.
        ''' </summary>
        Private onlyActivePermissionsFieldSpecified As Boolean
        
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
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OnlyActivePermissions() As Boolean
            Get
                Return Me.onlyActivePermissionsField
            End Get
            Set
                Me.onlyActivePermissionsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OnlyActivePermissionsSpecified() As Boolean
            Get
                Return Me.onlyActivePermissionsFieldSpecified
            End Get
            Set
                Me.onlyActivePermissionsFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class BlockPermissionRequest
        
        ''' <summary>
        ''' Request to block one permission, which can be addressed by id or by serial number. It
        ''' carries an optional reason, free-text info and start date, plus four independently
        ''' optional gate-behaviour flags.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Holds the permission key as a string; whether it is an id or a serial number is decided
        ''' only by itemElementNameField, not by the text itself.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' Choice value for Item. On writing, the serializer emits Item under the element name that
        ''' matches this value, and on reading it is set from the element name found. Its default is
        ''' the enum's zero value, so a caller that fills Item without setting this sends whichever
        ''' name that value maps to.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType3
        
        ''' <summary>
        ''' An enum, so it can't be Nothing; blockingReasonFieldSpecified is the only way to leave
        ''' the reason out of the request.
        ''' </summary>
        Private blockingReasonField As BlockingReasonEnum
        
        ''' <summary>
        ''' Backs BlockingReasonSpecified; with it False the BlockingReason element is omitted even
        ''' when a reason was assigned.
        ''' </summary>
        Private blockingReasonFieldSpecified As Boolean
        
        ''' <summary>
        ''' Free text; Nothing omits the BlockingInfo element.
        ''' </summary>
        Private blockingInfoField As String
        
        ''' <summary>
        ''' Sent only together with blockingStartDateFieldSpecified set True; otherwise the request
        ''' carries no start date.
        ''' </summary>
        Private blockingStartDateField As Date
        
        Private blockingStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each of the four check-in/check-out flags has its own Specified partner. For example,
        ''' setting PullCardInAtCheckIn and PullCardInAtCheckInSpecified to True and nothing else
        ''' sends one element and omits the other three, which is not the same as sending them as
        ''' False.
        ''' </summary>
        Private pullCardInAtCheckInField As Boolean
        
        ''' <summary>
        ''' Must be True for PullCardInAtCheckIn to be written, whatever that flag's value.
        ''' </summary>
        Private pullCardInAtCheckInFieldSpecified As Boolean
        
        Private pullCardInAtCheckOutField As Boolean
        
        ''' <summary>
        ''' Governs PullCardInAtCheckOut in the same way; False leaves the element out.
        ''' </summary>
        Private pullCardInAtCheckOutFieldSpecified As Boolean
        
        Private closeBarrierAtCheckInField As Boolean
        
        ''' <summary>
        ''' Governs CloseBarrierAtCheckIn; sending an explicit False requires this to be True.
        ''' </summary>
        Private closeBarrierAtCheckInFieldSpecified As Boolean
        
        Private closeBarrierAtCheckOutField As Boolean
        
        ''' <summary>
        ''' Governs CloseBarrierAtCheckOut, the last of the four independently optional flags.
        ''' </summary>
        Private closeBarrierAtCheckOutFieldSpecified As Boolean
        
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
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                ' Both XmlElement attributes declare type String, so the serializer can't pick the
                ' element name from the value's type. XmlChoiceIdentifier hands that decision to
                ' ItemElementName instead.
                Return Me.itemField
            End Get
            Set
                ' Set ItemElementName in the same step; replacing the key without updating it can
                ' send an id under the serial-number element name or the reverse.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType3
            Get
                ' XmlIgnore means this value is never written as an element itself; it only steers
                ' the name under which Item appears.
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingReason() As BlockingReasonEnum
            Get
                Return Me.blockingReasonField
            End Get
            Set
                Me.blockingReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockingReasonSpecified() As Boolean
            Get
                ' Reflects whether a BlockingReason element was present when read, and controls
                ' whether one is written.
                Return Me.blockingReasonFieldSpecified
            End Get
            Set
                Me.blockingReasonFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingInfo() As String
            Get
                Return Me.blockingInfoField
            End Get
            Set
                Me.blockingInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingStartDate() As Date
            Get
                Return Me.blockingStartDateField
            End Get
            Set
                ' A start date assigned here stays out of the XML until BlockingStartDateSpecified
                ' is set True.
                Me.blockingStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockingStartDateSpecified() As Boolean
            Get
                Return Me.blockingStartDateFieldSpecified
            End Get
            Set
                Me.blockingStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PullCardInAtCheckIn() As Boolean
            Get
                Return Me.pullCardInAtCheckInField
            End Get
            Set
                Me.pullCardInAtCheckInField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PullCardInAtCheckInSpecified() As Boolean
            Get
                Return Me.pullCardInAtCheckInFieldSpecified
            End Get
            Set
                Me.pullCardInAtCheckInFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PullCardInAtCheckOut() As Boolean
            Get
                Return Me.pullCardInAtCheckOutField
            End Get
            Set
                Me.pullCardInAtCheckOutField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PullCardInAtCheckOutSpecified() As Boolean
            Get
                Return Me.pullCardInAtCheckOutFieldSpecified
            End Get
            Set
                Me.pullCardInAtCheckOutFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CloseBarrierAtCheckIn() As Boolean
            Get
                Return Me.closeBarrierAtCheckInField
            End Get
            Set
                Me.closeBarrierAtCheckInField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CloseBarrierAtCheckInSpecified() As Boolean
            Get
                Return Me.closeBarrierAtCheckInFieldSpecified
            End Get
            Set
                Me.closeBarrierAtCheckInFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CloseBarrierAtCheckOut() As Boolean
            Get
                Return Me.closeBarrierAtCheckOutField
            End Get
            Set
                Me.closeBarrierAtCheckOutField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CloseBarrierAtCheckOutSpecified() As Boolean
            Get
                Return Me.closeBarrierAtCheckOutFieldSpecified
            End Get
            Set
                Me.closeBarrierAtCheckOutFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class BlockPermissionResponse
        
        ''' <summary>
        ''' Has no Specified partner, so a response without a Blocked element reads as False, just
        ''' like an explicit false.
        ''' </summary>
        Private blockedField As Boolean
        
        ''' <summary>
        ''' Written as a nested element when present; Nothing when the response carries no token.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Blocked() As Boolean
            Get
                Return Me.blockedField
            End Get
            Set
                Me.blockedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class UnblockPermissionResponse
        
        ''' <summary>
        ''' A missing Unblocked element deserializes as False, because a plain Boolean has no way to
        ''' record absence.
        ''' </summary>
        Private unblockedField As Boolean
        
        ''' <summary>
        ''' Same token type as in the block, revoke and update responses; Nothing when the response
        ''' omits it.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Unblocked() As Boolean
            Get
                Return Me.unblockedField
            End Get
            Set
                Me.unblockedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class RevokePermissionResponse
        
        ''' <summary>
        ''' Defaults to False, so an absent Successful element can't be told apart from a reported
        ''' failure.
        ''' </summary>
        Private successfulField As Boolean
        
        ''' <summary>
        ''' Filled only when the response includes the token element.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Successful() As Boolean
            Get
                Return Me.successfulField
            End Get
            Set
                Me.successfulField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class UpdatePermissionRequest
        
        ''' <summary>
        ''' Request to change one permission, addressed by id or serial number, with optional
        ''' suspension data, neutral flags, new dates and a new display text. Each optional
        ''' value-type change is sent only when its Specified flag is True.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Same id-or-serial-number key as in BlockPermissionRequest, but its element name is
        ''' chosen by ItemChoiceType6.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' A separate enum type from ItemChoiceType3, so a value from the block request can't be
        ''' assigned here, even though both map to the same two element names.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType6
        
        ''' <summary>
        ''' Nothing leaves out the SuspendInfo element, so no suspension data is sent.
        ''' </summary>
        Private suspendInfoField As SuspendInfo
        
        ''' <summary>
        ''' Sent only when setPermanentNeutralFieldSpecified is True; otherwise the request doesn't
        ''' mention this setting.
        ''' </summary>
        Private setPermanentNeutralField As Boolean
        
        Private setPermanentNeutralFieldSpecified As Boolean
        
        ''' <summary>
        ''' Independent of the permanent setting; each neutral flag has its own Specified switch,
        ''' and either, both or neither can be sent.
        ''' </summary>
        Private setNeutralOnceField As Boolean
        
        Private setNeutralOnceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Default Date.MinValue, written only together with newValidityEndDateFieldSpecified set
        ''' True.
        ''' </summary>
        Private newValidityEndDateField As Date
        
        Private newValidityEndDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' A separate optional date from the validity end; setting only this one requires only
        ''' newExpiryDateFieldSpecified.
        ''' </summary>
        Private newExpiryDateField As Date
        
        Private newExpiryDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' A string, so no Specified partner is needed; Nothing omits NewDisplayText from the
        ''' request.
        ''' </summary>
        Private newDisplayTextField As String
        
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
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set
                ' Keep ItemElementName in step with this key, since the serializer writes the
                ' element name from that enum and not from the string.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType6
            Get
                ' Excluded from the XML by XmlIgnore; on reading, the serializer sets it from
                ' whichever of the two element names it found.
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SuspendInfo() As SuspendInfo
            Get
                Return Me.suspendInfoField
            End Get
            Set
                Me.suspendInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetPermanentNeutral() As Boolean
            Get
                Return Me.setPermanentNeutralField
            End Get
            Set
                Me.setPermanentNeutralField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SetPermanentNeutralSpecified() As Boolean
            Get
                Return Me.setPermanentNeutralFieldSpecified
            End Get
            Set
                ' Must be True for a SetPermanentNeutral value, even False, to appear in the
                ' request.
                Me.setPermanentNeutralFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetNeutralOnce() As Boolean
            Get
                Return Me.setNeutralOnceField
            End Get
            Set
                Me.setNeutralOnceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SetNeutralOnceSpecified() As Boolean
            Get
                Return Me.setNeutralOnceFieldSpecified
            End Get
            Set
                ' Governs SetNeutralOnce; with it False the element is left out.
                Me.setNeutralOnceFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewValidityEndDate() As Date
            Get
                Return Me.newValidityEndDateField
            End Get
            Set
                Me.newValidityEndDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NewValidityEndDateSpecified() As Boolean
            Get
                Return Me.newValidityEndDateFieldSpecified
            End Get
            Set
                ' Controls whether NewValidityEndDate is written; it is set True on reading when
                ' that element exists.
                Me.newValidityEndDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewExpiryDate() As Date
            Get
                Return Me.newExpiryDateField
            End Get
            Set
                Me.newExpiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NewExpiryDateSpecified() As Boolean
            Get
                Return Me.newExpiryDateFieldSpecified
            End Get
            Set
                ' Controls whether NewExpiryDate is written, independently of the validity-end
                ' flag.
                Me.newExpiryDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewDisplayText() As String
            Get
                Return Me.newDisplayTextField
            End Get
            Set
                Me.newDisplayTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class UpdatePermissionResponse
        
        ''' <summary>
        ''' A missing Updated element reads as False, since this Boolean has no Specified partner.
        ''' </summary>
        Private updatedField As Boolean
        
        ''' <summary>
        ''' Nothing when no token element came back with the update result.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Updated() As Boolean
            Get
                Return Me.updatedField
            End Get
            Set
                Me.updatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class BulkUpdatePermissionRequest
        
        ''' <summary>
        ''' Applies one set of changes to several permissions at once. Each key can independently be
        ''' an id or a serial number, and the change fields match those of UpdatePermissionRequest.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Written with XmlElement rather than XmlArray, so each entry becomes a PermissionId or
        ''' PermissionSerialNumber element directly under the request, with no wrapper element.
        ''' </summary>
        Private itemsField() As String
        
        ''' <summary>
        ''' Parallel to itemsField: entry i names the element for Items(i). For example, Items =
        ''' {"A1","B2"} with ItemsElementName = {PermissionId, PermissionSerialNumber} writes a
        ''' PermissionId element holding A1, then a PermissionSerialNumber element holding B2. Both
        ''' arrays must have the same length and order.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        ''' <summary>
        ''' Shared by every listed permission; Nothing omits suspension data for all of them.
        ''' </summary>
        Private suspendInfoField As SuspendInfo
        
        ''' <summary>
        ''' One value for the whole batch, sent only with setPermanentNeutralFieldSpecified True.
        ''' </summary>
        Private setPermanentNeutralField As Boolean
        
        Private setPermanentNeutralFieldSpecified As Boolean
        
        ''' <summary>
        ''' Also batch-wide; without its Specified flag the element is omitted for all listed
        ''' permissions.
        ''' </summary>
        Private setNeutralOnceField As Boolean
        
        Private setNeutralOnceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Batch-wide new validity end, sent only with newValidityEndDateFieldSpecified True.
        ''' </summary>
        Private newValidityEndDateField As Date
        
        Private newValidityEndDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Batch-wide new expiry date, governed by newExpiryDateFieldSpecified.
        ''' </summary>
        Private newExpiryDateField As Date
        
        Private newExpiryDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing omits the text; otherwise the same display text is sent once for the batch.
        ''' </summary>
        Private newDisplayTextField As String
        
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
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")>  _
        Public Property Items() As String()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Replacing this array without replacing ItemsElementName leaves the names
                ' misaligned with the keys, or shorter than them.
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                ' XmlIgnore keeps this array out of the XML, so it takes effect only as the name
                ' source for Items. On reading, the serializer fills it alongside Items, one entry
                ' per key found.
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SuspendInfo() As SuspendInfo
            Get
                Return Me.suspendInfoField
            End Get
            Set
                Me.suspendInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetPermanentNeutral() As Boolean
            Get
                Return Me.setPermanentNeutralField
            End Get
            Set
                Me.setPermanentNeutralField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SetPermanentNeutralSpecified() As Boolean
            Get
                Return Me.setPermanentNeutralFieldSpecified
            End Get
            Set
                Me.setPermanentNeutralFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetNeutralOnce() As Boolean
            Get
                Return Me.setNeutralOnceField
            End Get
            Set
                Me.setNeutralOnceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SetNeutralOnceSpecified() As Boolean
            Get
                Return Me.setNeutralOnceFieldSpecified
            End Get
            Set
                Me.setNeutralOnceFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewValidityEndDate() As Date
            Get
                Return Me.newValidityEndDateField
            End Get
            Set
                Me.newValidityEndDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NewValidityEndDateSpecified() As Boolean
            Get
                Return Me.newValidityEndDateFieldSpecified
            End Get
            Set
                Me.newValidityEndDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewExpiryDate() As Date
            Get
                Return Me.newExpiryDateField
            End Get
            Set
                Me.newExpiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NewExpiryDateSpecified() As Boolean
            Get
                Return Me.newExpiryDateFieldSpecified
            End Get
            Set
                Me.newExpiryDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewDisplayText() As String
            Get
                Return Me.newDisplayTextField
            End Get
            Set
                Me.newDisplayTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class BulkUpdatePermissionResponse
        
        ''' <summary>
        ''' Defaults to False; an absent BulkUpdated element reads the same as a reported failure.
        ''' </summary>
        Private bulkUpdatedField As Boolean
        
        ''' <summary>
        ''' Nothing when the bulk response carries no token element.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property BulkUpdated() As Boolean
            Get
                Return Me.bulkUpdatedField
            End Get
            Set
                Me.bulkUpdatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
End Namespace
