' Holds the XML message bodies for several permission-service operations, plus one
' completion-event argument class for each asynchronous operation. The request and response
' classes are plain property bags. XmlSerializer reads and writes them as anonymous types in the
' permission-message namespace named in their attributes. Every property is backed by a private
' field with no checks, so any value is stored and serialized as set, Nothing included. Each event
' argument class receives the raw result array, the error, the cancel flag and the caller's state
' object through a Friend constructor. Its Result getter rethrows any recorded failure before
' casting the first array element to that operation's response type.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService

    ''' <summary>
    ''' Request body for recycling an identification. AnonymousType:=true makes the serializer treat
    ''' the class as the inline type of its element, not as a named schema type. Both fields start
    ''' as Nothing, and a Nothing reference is left out of the XML instead of being written as an
    ''' empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class RecycleIdentificationRequest

        ''' <summary>
        ''' Plain string; nothing here checks its format or length, so an empty string is sent as an
        ''' empty element.
        ''' </summary>
        Private contractorIdField As String

        ''' <summary>
        ''' Carries a whole Identification object that the serializer writes as a child element. Its
        ''' content is serialized by that type's own rules.
        ''' </summary>
        Private identificationField As Identification

        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property

        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has no members, so its element carries no payload. A successful call yields an instance that
    ''' only shows the call completed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class RecycleIdentificationResponse
    End Class

    ''' <summary>
    ''' Request body that names one permission, either by id or by serial number, and supplies the
    ''' identifications to use for it. The choice between the two keys is encoded through Item and
    ''' ItemElementName together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class ReplacePermissionIdentificationsRequest

        ''' <summary>
        ''' Holds the key value for whichever choice element is in use. One string serves both
        ''' PermissionId and PermissionSerialNumber.
        ''' </summary>
        Private itemField As String

        ''' <summary>
        ''' Selects the element name Item is written under. If it is never assigned it keeps the
        ''' enum's zero value, so Item goes out under whatever name that value maps to.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType7

        Private identificationsField() As Identification

        ''' <summary>
        ''' XmlChoiceIdentifier ties Item to ItemElementName. On writing, the serializer picks
        ''' PermissionId or PermissionSerialNumber from that property's value. On reading, it sets
        ''' the property to record which of the two arrived. Set both together, or the wrong key is
        ''' sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PermissionId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PermissionSerialNumber", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this selector out of the XML itself. It exists only to drive the choice
        ''' on Item.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType7
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an Identifications wrapper whose item elements use the common catalog-data
        ''' namespace, not the message namespace. IsNullable:=false means null entries are not
        ''' written with xsi:nil. A Nothing array leaves the wrapper out entirely, while an empty
        ''' array still writes it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                Return Me.identificationsField
            End Get
            Set
                Me.identificationsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response body for the replace call. It reports a flag together with an optional token
    ''' object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class ReplacePermissionIdentificationsResponse

        ''' <summary>
        ''' Value type, so if the element is absent on reading it stays False. A missing flag is
        ''' therefore indistinguishable from a False one.
        ''' </summary>
        Private replacedField As Boolean

        ''' <summary>
        ''' Stays Nothing when the response has no token element. Check for Nothing before reading
        ''' its members.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken

        Public Property Replaced() As Boolean
            Get
                Return Me.replacedField
            End Get
            Set
                Me.replacedField = value
            End Set
        End Property

        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Empty request: the version query takes no parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetVersionRequest
    End Class

    ''' <summary>
    ''' Response for the version query. Every part except SystemDate is text, so the class does no
    ''' parsing or range checking.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class GetVersionResponse

        Private systemNameField As String

        Private serviceNameField As String

        ''' <summary>
        ''' Major, minor and micro parts are strings, so comparing them as text does not order them
        ''' numerically. For example, "10" compared ordinally with "9" sorts first because "1"
        ''' precedes "9". Convert to integers before comparing versions.
        ''' </summary>
        Private majorVersionField As String

        Private minorVersionField As String

        Private microVersionField As String

        ''' <summary>
        ''' Maps to xs:dateTime. If the element is missing, the field keeps Date's default value
        ''' (January 1 of year 1, midnight), not Nothing.
        ''' </summary>
        Private systemDateField As Date

        Private systemVersionField As String

        Private systemBuildNumberField As String

        Public Property SystemName() As String
            Get
                Return Me.systemNameField
            End Get
            Set
                Me.systemNameField = value
            End Set
        End Property

        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set
                Me.serviceNameField = value
            End Set
        End Property

        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = value
            End Set
        End Property

        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = value
            End Set
        End Property

        Public Property MicroVersion() As String
            Get
                Return Me.microVersionField
            End Get
            Set
                Me.microVersionField = value
            End Set
        End Property

        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property

        Public Property SystemVersion() As String
            Get
                Return Me.systemVersionField
            End Get
            Set
                Me.systemVersionField = value
            End Set
        End Property

        Public Property SystemBuildNumber() As String
            Get
                Return Me.systemBuildNumberField
            End Get
            Set
                Me.systemBuildNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request that sends a DataCarrier together with the string TicketItemId. TicketItemId is the
    ''' same key that RemovePermissionOfPendingTicketRequest uses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class CreatePermissionForPendingTicketRequest

        Private dataCarrierField As DataCarrier

        Private ticketItemIdField As String

        Public Property DataCarrier() As DataCarrier
            Get
                Return Me.dataCarrierField
            End Get
            Set
                Me.dataCarrierField = value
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
    End Class

    ''' <summary>
    ''' Response that returns a Permission and a DataCarrier. Either one is Nothing if its element
    ''' is absent from the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class CreatePermissionForPendingTicketResponse

        Private permissionField As Permission

        Private dataCarrierField As DataCarrier

        Public Property Permission() As Permission
            Get
                Return Me.permissionField
            End Get
            Set
                Me.permissionField = value
            End Set
        End Property

        Public Property DataCarrier() As DataCarrier
            Get
                Return Me.dataCarrierField
            End Get
            Set
                Me.dataCarrierField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request that carries only TicketItemId, the key also sent in
    ''' CreatePermissionForPendingTicketRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class RemovePermissionOfPendingTicketRequest

        Private ticketItemIdField As String

        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                Me.ticketItemIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Empty response element: the remove call returns no data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")>  _
    Public Class RemovePermissionOfPendingTicketResponse
    End Class

    ''' <summary>
    ''' Completion arguments for the create-identification call. The base class keeps Error,
    ''' Cancelled and UserState. This class adds only the raw results and a typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw output array of the asynchronous call. Result reads only element 0, so the array
        ''' must hold at least one element when the call succeeds.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The array reference is
        ''' stored as given, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the exception, cancel flag and caller state to AsyncCompletedEventArgs, which
            ' exposes them as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreateIdentificationResponse
            Get
                ' Throws before any cast is tried. If Error is set, it throws a
                ' TargetInvocationException with Error as the inner exception. If the call was
                ' cancelled, it throws InvalidOperationException. Only a successful call reaches
                ' the next line.
                Me.RaiseExceptionIfNecessary
                ' CType on a Nothing element returns Nothing. An element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),CreateIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the generic-identification generation call: Result casts results(0) to
    ''' GenerateGenericIdentificationResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateGenericIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only its first element is read, by Result.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GenerateGenericIdentificationResponse
            Get
                ' Reading Result after a failed call rethrows the failure, so handlers should
                ' check Error or Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GenerateGenericIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for saving a generic identification. UserState returns the object the
    ''' caller passed when starting the call, unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveGenericIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SaveGenericIdentificationResponse
            Get
                ' Rethrows a stored error, or raises InvalidOperationException if cancelled,
                ' before the cast below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveGenericIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for permission creation. Result yields a CreatePermissionResponse once
    ''' the call has succeeded.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreatePermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreatePermissionResponse
            Get
                ' Guards the cast: on error or cancellation, Result throws instead of returning a
                ' possibly empty element.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreatePermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for creating a permission for a reserved ticket. The result type is
    ''' CreatePermissionForReservedTicketResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreatePermissionForReservedTicketCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreatePermissionForReservedTicketResponse
            Get
                ' Any failure recorded through the constructor surfaces here, not in the
                ' constructor itself.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreatePermissionForReservedTicketResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for committing ticket production. The typed result is read from
    ''' results(0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CommitTicketProductionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CommitTicketProductionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CommitTicketProductionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the combined save-and-commit call on a reserved ticket. This single
    ''' class covers both steps, so one Error reports a failure of the call as a whole.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveAndCommitPermissionForReservedTicketCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SaveAndCommitPermissionForReservedTicketResponse
            Get
                ' The exception is raised each time Result is read, not only on the first read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveAndCommitPermissionForReservedTicketResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the permission query. Result casts to GetPermissionsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPermissionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetPermissionsResponse
            Get
                ' When Cancelled is True, this throws even if results holds data.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPermissionsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the cancelation-data query. The spelling of the type name follows
    ''' the operation name exactly, so keep it unchanged when referring to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCancelationDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetCancelationDataResponse
            Get
                ' Rethrows before the cast, so a failed call never yields a partial response
                ' object.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCancelationDataResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the permission-history query, with GetPermissionHistoryResponse as
    ''' the typed result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPermissionHistoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds a reference to the array passed in, so a later change to its first element shows
        ''' through Result.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetPermissionHistoryResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPermissionHistoryResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the permission-info query. The response object comes from
    ''' results(0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPermissionInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetPermissionInfoResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPermissionInfoResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the permission life-cycle query. Result returns
    ''' GetPermissionLifeCycleResponse after the failure check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPermissionLifeCycleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetPermissionLifeCycleResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPermissionLifeCycleResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the identification-info query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetIdentificationInfoResponse
            Get
                ' A stored Error is wrapped in TargetInvocationException, so the original
                ' exception is read from InnerException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetIdentificationInfoResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for blocking a permission. The typed result is BlockPermissionResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BlockPermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BlockPermissionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),BlockPermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for unblocking a permission. Its layout mirrors the block arguments,
    ''' but its result type is UnblockPermissionResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnblockPermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UnblockPermissionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UnblockPermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for revoking a permission. Result is read from results(0) after the
    ''' failure check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RevokePermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RevokePermissionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RevokePermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for a single permission update, as opposed to the bulk variant that
    ''' follows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdatePermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UpdatePermissionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdatePermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the bulk update. Like the single update, all results arrive in one
    ''' response object read from results(0), not as an array of per-item results here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BulkUpdatePermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BulkUpdatePermissionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),BulkUpdatePermissionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for recycling an identification. On success, Result returns a
    ''' RecycleIdentificationResponse, which has no members, so its only information is that the
    ''' call completed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecycleIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RecycleIdentificationResponse
            Get
                ' For this empty response the check is the whole outcome: Result either throws or
                ' returns an instance with no data.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RecycleIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for replacing a permission's identifications. Result gives a
    ''' ReplacePermissionIdentificationsResponse carrying the Replaced flag and an optional token.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReplacePermissionIdentificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReplacePermissionIdentificationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Check Replaced on the returned object. A response without that element
                ' deserializes as False, as described on its field.
                Return CType(Me.results(0),ReplacePermissionIdentificationsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the version query. Result gives a GetVersionResponse whose version
    ''' parts are strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetVersionResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing if element 0 is Nothing. Otherwise it returns the deserialized
                ' version data as is.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for creating a permission for a pending ticket. Result exposes the
    ''' returned Permission and DataCarrier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreatePermissionForPendingTicketCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreatePermissionForPendingTicketResponse
            Get
                ' A successful call can still return a response whose Permission or DataCarrier is
                ' Nothing, so check both after reading.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreatePermissionForPendingTicketResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for removing a pending ticket's permission. The response type has no
    ''' members, so success carries no data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemovePermissionOfPendingTicketCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RemovePermissionOfPendingTicketResponse
            Get
                ' A failed removal throws here. When no exception is raised, the call completed,
                ' and the returned instance itself is empty.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RemovePermissionOfPendingTicketResponse)
            End Get
        End Property
    End Class

End Namespace
