' Wraps the outcome of each asynchronous sales service call in an AsyncCompletedEventArgs
' subclass, one class per operation, so a completion handler gets the error, the cancellation flag
' and the caller's state token together with a typed response. Every class follows the same
' pattern: a Friend constructor stores the raw results array and hands the status values to the
' base class. The Result property first calls RaiseExceptionIfNecessary and only then casts
' element 0 to the operation's response type. A handler must therefore check Error and Cancelled,
' or be ready to catch, before it reads Result.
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
    ''' Completion data for the product identification feasibility check; Result yields a
    ''' ProductIdentificationFeasibilityCheckResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProductIdentificationFeasibilityCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values of the finished call, stored by reference without copying or checking; only
        ''' element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments; exception and cancelled
        ''' go to the base class, which exposes them as Error and Cancelled, and userState comes
        ''' back unchanged as UserState so a handler can match overlapping calls.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ProductIdentificationFeasibilityCheckResponse
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled and a TargetInvocationException wrapping Error when it failed, so a
                ' failed call never reaches the cast.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this CType is a runtime conversion: a Nothing element
                ' yields Nothing, an element of another type throws InvalidCastException, and an
                ' empty array throws IndexOutOfRangeException.
                Return CType(Me.results(0),ProductIdentificationFeasibilityCheckResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the identification serial number request, typed as
    ''' GetIdentificationSerialNumberResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetIdentificationSerialNumberResponse
            Get
                ' Reading Result twice repeats the check and the cast but returns the same stored
                ' element each time.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetIdentificationSerialNumberResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for creating an order with payments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateOrderWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The declared return type gives callers compile-time typing even though the stored array
        ''' holds plain Object values.
        ''' </summary>
        Public ReadOnly Property Result() As CreateOrderWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateOrderWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for creating a reserved order with payments; same shape as the plain order
    ''' variant, only the response type differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateReservedOrderWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreateReservedOrderWithPaymentsResponse
            Get
                ' Order matters: if the cast ran first, a failed call with an empty or Nothing
                ' results array would surface as an index or null error instead of the real
                ' service error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateReservedOrderWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for cancelling a whole order with payments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CancelOrderWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelOrderWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for cancelling several order items with payments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderItemsWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CancelOrderItemsWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelOrderItemsWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for cancelling a single order item with payments; its response type is
    ''' separate from the plural variant's, so the two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderItemWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CancelOrderItemWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelOrderItemWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for cancelling a reserved order with payments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelReservedOrderWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CancelReservedOrderWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelReservedOrderWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for cancelling ticket order items with payments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelTicketOrderItemsWithPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CancelTicketOrderItemsWithPaymentsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelTicketOrderItemsWithPaymentsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for creating a pending order; the commit, replace and abort classes below
    ''' follow the same pattern with their own response types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreatePendingOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreatePendingOrderResponse
            Get
                ' If the operation was cancelled, this throws even when the results array happens
                ' to hold a response, so Cancelled must be checked first to avoid the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreatePendingOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for committing a pending order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CommitPendingOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CommitPendingOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CommitPendingOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for replacing a pending order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReplacePendingOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReplacePendingOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReplacePendingOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for aborting production of a pending order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AbortProductionOfPendingOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AbortProductionOfPendingOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AbortProductionOfPendingOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Unlike the others, the result here is an array of ETicketAbleIdentification, so element 0
    ''' holds the whole array rather than a single response object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetETicketInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Items may be instances of any type derived from ETicketAbleIdentification, so callers
        ''' test each item's runtime type before using subclass members.
        ''' </summary>
        Public ReadOnly Property Result() As ETicketAbleIdentification()
            Get
                Me.RaiseExceptionIfNecessary
                ' CType on an array reference checks the runtime array type; through array
                ' covariance, an array whose element type derives from ETicketAbleIdentification
                ' also passes.
                Return CType(Me.results(0),ETicketAbleIdentification())
            End Get
        End Property
    End Class
End Namespace
