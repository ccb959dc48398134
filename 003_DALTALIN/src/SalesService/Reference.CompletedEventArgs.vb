' Wraps the outcome of each asynchronous SalesService call in a typed event-argument object that
' the call's completion handler receives. All the classes below follow one pattern. A Friend
' constructor takes the raw result array, the error, the cancellation flag and the caller's state.
' It passes the last three to AsyncCompletedEventArgs and keeps the array. The Result getter first
' lets the base class throw if the call failed or was cancelled, then casts element 0 of the array
' to that operation's response type, so handlers should check Error and Cancelled before reading
' Result.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService

    ''' <summary>
    ''' Event data handed to the completion handler of the asynchronous GetTicketItemsByStatusChange
    ''' call; beyond what AsyncCompletedEventArgs already offers it adds only a typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketItemsByStatusChangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw values of the finished call; only element 0 is ever read, as the response object,
        ''' and any further elements are ignored. The array reference is stored as passed, not
        ''' copied.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build the event data; code outside can only
        ''' receive it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' VB requires the base constructor to run first; it stores exception, cancelled and
            ' userState behind the Error, Cancelled and UserState properties.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetTicketItemsByStatusChangeResponse
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled; only a clean completion reaches
                ' the cast.
                Me.RaiseExceptionIfNecessary
                ' Worked case: with Error Nothing, Cancelled False and results holding one
                ' response object, the getter returns that same object; a Nothing element comes
                ' back as Nothing.
                Return CType(Me.results(0),GetTicketItemsByStatusChangeResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for SearchTicketItem; the handler reads the search response through Result
    ''' once the call has finished.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SearchTicketItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Nothing here validates the arguments, so a Nothing or empty results array is accepted
        ''' and only causes an error later, when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SearchTicketItemResponse
            Get
                ' Checking before indexing means a failed or cancelled call surfaces its own error
                ' rather than an index or cast error caused by whatever results holds.
                Me.RaiseExceptionIfNecessary
                ' CType on an Object reference succeeds only if element 0 is a
                ' SearchTicketItemResponse or derives from it; any other type throws
                ' InvalidCastException.
                Return CType(Me.results(0),SearchTicketItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries the outcome of GetTicketItemDetails to the completion handler, together with the
    ''' state object the caller supplied.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTicketItemDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Assigned once in the constructor and never reassigned, so every read of Result works on
        ''' the same array.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Nothing is cached: each read repeats the failure check and the cast, so reading Result
        ''' twice after a failed call throws twice.
        ''' </summary>
        Public ReadOnly Property Result() As GetTicketItemDetailsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' With a clean completion, a Nothing results array makes this indexing throw
                ' NullReferenceException and an empty one throws IndexOutOfRangeException.
                Return CType(Me.results(0),GetTicketItemDetailsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for GetOrder; Error, Cancelled and UserState come from
    ''' AsyncCompletedEventArgs unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' userState is whatever object the caller supplied when starting the call; carrying it
        ''' through lets one handler tell apart several GetOrder calls running at once.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetOrderResponse
            Get
                ' Handlers that prefer not to catch exceptions should test Error and Cancelled
                ' first; when both are clear this line returns without throwing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for UpdateOrderAttributes; the response arrives as element 0 of the results
    ''' array and is exposed through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateOrderAttributesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Typed as Object so the same constructor shape fits every operation; the typed view is
        ''' applied only inside the Result getter.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UpdateOrderAttributesResponse
            Get
                ' Example: Cancelled True with Error Nothing makes this call throw
                ' InvalidOperationException, so the cast below is skipped even if results holds a
                ' value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateOrderAttributesResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members, so stepping into
    ''' Result goes on into the caller's code instead of this getter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateOrderItemAttributesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Read-only, with no setter: the response can be read but not replaced, and it always
        ''' comes from the array given at construction.
        ''' </summary>
        Public ReadOnly Property Result() As UpdateOrderItemAttributesResponse
            Get
                ' When Error holds an exception, the exception thrown here carries it as
                ' InnerException; look there for the service call's own error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateOrderItemAttributesResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' DesignerCategory("code") makes Visual Studio open this file in the code editor rather than a
    ''' component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateTicketItemAttributesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The array is kept by reference, so a change made to it after construction is visible
        ''' through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UpdateTicketItemAttributesResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the whole UpdateTicketItemAttributesResponse; individual values
                ' are read from that object, not from other array slots.
                Return CType(Me.results(0),UpdateTicketItemAttributesResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous CancelOrder call, exposing its CancelOrderResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' cancelled reports whether the asynchronous call itself was cancelled, not anything about
        ''' the order; it feeds the base Cancelled property.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelOrderResponse
            Get
                ' A cancelled CancelOrder call throws here, so the handler never receives a
                ' response object for it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RollbackOrder; Result gives the rollback response once the call has
    ''' finished without error or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RollbackOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' No argument is checked; the object is complete as soon as the base constructor and this
        ''' assignment have run.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RollbackOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same instance stored in the array, not a copy, so changes one
                ' handler makes to it are seen by any other reader.
                Return CType(Me.results(0),RollbackOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for DeleteConsumptionItem, typed to DeleteConsumptionItemResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteConsumptionItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DeleteConsumptionItemResponse
            Get
                ' The throw comes before any array access, so a Nothing or empty results array
                ' causes no index error when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteConsumptionItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CancelReservedOrder; this class, CommitReservedOrder,
    ''' CreateReservedOrder and UpdateReservedOrder each wrap one reserved-order call with its own
    ''' response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelReservedOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelReservedOrderResponse
            Get
                ' Example trace: with Error set to, say, a SoapException and Cancelled False, this
                ' line throws TargetInvocationException with that SoapException inside, and the
                ' return below never runs.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelReservedOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CommitReservedOrder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CommitReservedOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the call's raw results; element 0 must be a CommitReservedOrderResponse (or
        ''' Nothing) for Result to succeed.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CommitReservedOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing in element 0 passes through CType as Nothing, so a handler should test
                ' Result for Nothing before using its members.
                Return CType(Me.results(0),CommitReservedOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CancelOrderItem; CancelOrderItemsCompletedEventArgs below has a separate
    ''' response type, and the two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelOrderItemResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Because the cast target is CancelOrderItemResponse, a CancelOrderItemsResponse
                ' in element 0 would throw InvalidCastException unless one type derives from the
                ' other.
                Return CType(Me.results(0),CancelOrderItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CancelOrderItems, typed to CancelOrderItemsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' MyBase.New must be the first statement; the field is assigned only after the base state
        ''' is in place.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelOrderItemsResponse
            Get
                ' The check sits in the getter, not the constructor, so creating event data for a
                ' failed call never throws; only reading Result does.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelOrderItemsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CancelTicketOrderItems.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelTicketOrderItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Error and Cancelled stay readable without any throw; Result exposes the response only
        ''' after the base class confirms a clean completion.
        ''' </summary>
        Public ReadOnly Property Result() As CancelTicketOrderItemsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelTicketOrderItemsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CreateReservedOrder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateReservedOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' For Result to return a value later, exception must be Nothing, cancelled must be False
        ''' and results must have at least one element.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreateReservedOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 is fixed: with results = {response, extra}, the getter still returns
                ' response and never looks at extra.
                Return CType(Me.results(0),CreateReservedOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for UpdateReservedOrder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateReservedOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UpdateReservedOrderResponse
            Get
                ' Error is checked before Cancelled: if both are set, the
                ' TargetInvocationException for Error is the one thrown.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateReservedOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ValidateIdentification; this class and the Block, Unblock and Get
    ''' identification classes that follow each wrap one identification call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ValidateIdentificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the validation response exactly as delivered; this class draws no
                ' conclusion from it, so the handler decides what the response means.
                Return CType(Me.results(0),ValidateIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for BlockIdentification, read by the handler once the block request has
    ''' finished.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BlockIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The constructor only records state and raises no event itself; the object does nothing
        ''' until a handler reads it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BlockIdentificationResponse
            Get
                ' When Error is set there is no response to inspect, and the throw here keeps a
                ' handler from acting on a block request that did not complete.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),BlockIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for UnblockIdentification; named alongside BlockIdentification but typed to
    ''' its own response class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnblockIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UnblockIdentificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Only slot 0 is read, and the cast target matches the property's return type,
                ' UnblockIdentificationResponse.
                Return CType(Me.results(0),UnblockIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetIdentification, returning one GetIdentificationResponse;
    ''' GetIdentifications below uses a separate response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The event data keeps the results array reachable for as long as a handler holds a
        ''' reference to it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetIdentificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A wrong element type throws InvalidCastException here, after the failure check
                ' has already passed.
                Return CType(Me.results(0),GetIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetIdentifications.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' One array slot carries the whole GetIdentificationsResponse; anything it contains lives
        ''' inside that object, not in further slots of results.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetIdentificationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetIdentificationsResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetIdentificationStatus.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetIdentificationStatusResponse
            Get
                ' A handler that only wants the status should still read Error first, because this
                ' line throws rather than returning Nothing when the call failed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetIdentificationStatusResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetAllIdentificationConsumptionPrices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAllIdentificationConsumptionPricesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Same four parameters as every other constructor in this file; the response type named in
        ''' Result is the only difference between these classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetAllIdentificationConsumptionPricesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetAllIdentificationConsumptionPricesResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for DetermineAvailableContingent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DetermineAvailableContingentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DetermineAvailableContingentResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The response object is returned as is; the getter performs no calculation or
                ' filtering on it.
                Return CType(Me.results(0),DetermineAvailableContingentResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ReplaceTicketItemIdentification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReplaceTicketItemIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReplaceTicketItemIdentificationResponse
            Get
                ' On a cancelled call the InvalidOperationException from this line replaces any
                ' response, so a handler can't mistake a cancelled replacement for a completed
                ' one.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReplaceTicketItemIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for AddTicketItemIdentification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddTicketItemIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The four values come from whoever completes the asynchronous call; the Friend access
        ''' keeps that construction inside this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As AddTicketItemIdentificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddTicketItemIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RemoveTicketItemIdentification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveTicketItemIdentificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RemoveTicketItemIdentificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to RemoveTicketItemIdentificationResponse; a value of another
                ' class in that slot throws InvalidCastException.
                Return CType(Me.results(0),RemoveTicketItemIdentificationResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CalculateOrderItemPrice; CalculateOrderPrice below returns a different
    ''' response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculateOrderItemPriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CalculateOrderItemPriceResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The calculated result stays inside the response object; this getter only unwraps
                ' it from the array.
                Return CType(Me.results(0),CalculateOrderItemPriceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CalculateOrderPrice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculateOrderPriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CalculateOrderPriceResponse
            Get
                ' A failed call raises here instead of yielding an empty or default response, so
                ' there is no zero-valued response to misread.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CalculateOrderPriceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CreateSinglePermissionTicket.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateSinglePermissionTicketCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' exception may be Nothing and userState may be Nothing; both are passed to the base class
        ''' without any check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreateSinglePermissionTicketResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateSinglePermissionTicketResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CalculateConsumptionPrice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculateConsumptionPriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CalculateConsumptionPriceResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is returned typed as CalculateConsumptionPriceResponse; with a clean
                ' completion and a Nothing element, the handler gets Nothing.
                Return CType(Me.results(0),CalculateConsumptionPriceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CreateConsumptionItem; DeleteConsumptionItem above is a separate class
    ''' with its own response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateConsumptionItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreateConsumptionItemResponse
            Get
                ' Failure handling happens in the base class; this getter adds no logic of its own
                ' beyond the check, the index and the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateConsumptionItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CalculateRefundAmount; RefundTicketItem below is a separate call with
    ''' its own response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CalculateRefundAmountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CalculateRefundAmountResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Result here is the CalculateRefundAmountResponse as delivered, read from slot 0.
                Return CType(Me.results(0),CalculateRefundAmountResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RefundTicketItem.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RefundTicketItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RefundTicketItemResponse
            Get
                ' Because the check runs on every read, a handler that catches the exception and
                ' reads Result again gets the same exception again.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RefundTicketItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ReserveItem.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReserveItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReserveItemResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must hold a ReserveItemResponse or Nothing; any other class throws
                ' InvalidCastException.
                Return CType(Me.results(0),ReserveItemResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetVersion, typed to GetVersionResponse.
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
                ' The version information stays wrapped in the response object; read it from
                ' Result only after Error and Cancelled are clear.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetDynamicPricingRule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDynamicPricingRuleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetDynamicPricingRuleResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the GetDynamicPricingRuleResponse from slot 0 unchanged; any rule data
                ' it holds is interpreted by the handler, not here.
                Return CType(Me.results(0),GetDynamicPricingRuleResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for IdentificationFeasibilityCheck; the PIN variant below has its own class
    ''' and response type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IdentificationFeasibilityCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationFeasibilityCheckResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed check call throws here; the exception thrown here is separate from any
                ' outcome of the feasibility check carried in the response object.
                Return CType(Me.results(0),IdentificationFeasibilityCheckResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for IdentificationPinFeasibilityCheck, the last operation wrapped in this
    ''' file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IdentificationPinFeasibilityCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationPinFeasibilityCheckResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same unwrap as above, but the cast target is
                ' IdentificationPinFeasibilityCheckResponse, so the two feasibility responses
                ' can't be swapped between these classes.
                Return CType(Me.results(0),IdentificationPinFeasibilityCheckResponse)
            End Get
        End Property
    End Class

End Namespace
