' Carries the outcome of asynchronous contact service calls to completion event handlers, with one
' event-args class per operation. Each class keeps the raw object array passed to its Friend
' constructor. The error, the cancellation flag and the caller's state go to the
' AsyncCompletedEventArgs base class. Reading Result first lets the base class throw if the call
' failed or was cancelled, and only then casts the first array element to that operation's return
' type. All six classes follow this pattern and differ only in the type Result returns.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and the designer category
    ''' keeps design tools from opening the class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsExpirationDatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the operation's return values as untyped objects; only index 0 is ever read, and
        ''' the array is kept by reference rather than copied.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend scope limits construction to code in this assembly, so handlers receive these
        ''' objects but cannot build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactsExpirationDatesResponse
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled, so the index and cast below run
                ' only after a successful call.
                Me.RaiseExceptionIfNecessary
                ' After a successful call, a Nothing or empty results array would make this line
                ' throw; CType throws InvalidCastException if element 0 is some other type, and a
                ' Nothing element comes back as Nothing.
                Return CType(Me.results(0),GetContactsExpirationDatesResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactType()
            Get
                Me.RaiseExceptionIfNecessary
                ' Here element 0 holds the whole ContactType array rather than a response object,
                ' so a handler may receive Nothing or an empty array and should check for both.
                Return CType(Me.results(0),ContactType())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactTypeResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast sequence as the other classes: a failed or cancelled call
                ' throws on the line above before this cast runs.
                Return CType(Me.results(0),GetContactTypeResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactGroupType()
            Get
                Me.RaiseExceptionIfNecessary
                ' As with contact types, the array itself sits in element 0, and each handler must
                ' allow for Nothing or zero entries.
                Return CType(Me.results(0),ContactGroupType())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactGroupTypeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactGroupTypeResponse)
            End Get
        End Property
    End Class
    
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
                ' Any attempt to read Result on a cancelled version call throws before this cast,
                ' even though the base class reports no Error.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class
    
End Namespace
