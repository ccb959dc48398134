' Generated types of the ConfigurationService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    ''' <summary>
    ''' Wraps the outcome of one asynchronous call whose reply is a single Boolean. The base class
    ''' supplies Error, Cancelled and UserState, and this subclass adds only the typed Result. Every
    ''' CompletedEventArgs class below has the same shape and differs only in the type that Result
    ''' casts to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateDataSharingForClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the raw reply values in positional order. Only index 0 is ever read, so any
        ''' further elements are ignored. Assigning an array copies only the reference, so changes
        ''' made to this array after construction show through Result.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope limits construction to code in this assembly. The array must have at least
        ''' one element: a Nothing array makes Result throw NullReferenceException, and an empty one
        ''' throws IndexOutOfRangeException, because the getter indexes 0 without checking.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor must run first. It records the exception, the cancelled flag
            ' and the caller's state object, which RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Read-only, so handlers can read the outcome but cannot replace it for other handlers
        ''' that receive the same event args instance.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before any cast happens if the call failed or was cancelled. A non-null
                ' Error is rethrown wrapped in a TargetInvocationException, and a cancelled call
                ' raises InvalidOperationException. A handler that must not throw has to test
                ' Error and Cancelled before it reads Result.
                Me.RaiseExceptionIfNecessary
                ' Option Strict Off makes this a runtime conversion. results = {True} gives True,
                ' and results = {Nothing} gives False rather than an error. A String element such
                ' as "True" is converted as well, and a value that cannot become a Boolean raises
                ' InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for deleting a client group. What True or False means comes from the
    ''' reply itself and is not interpreted here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same rule as every Result here: the error and cancellation check runs first, so a failed
        ''' delete surfaces as an exception, never as False.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 0 converts to False, so a missing value cannot be told apart
                ' from a reply of False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for deleting an identification type. Construction, the error check
    ''' and the cast behave exactly as in the first class of this group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Takes ownership of nothing: the caller's array reference is stored as is, and the three
        ''' state arguments pass straight to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for deleting messages. Note the plural: one Boolean covers the whole
    ''' call, not one flag per message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' results = {False} gives False. An element of another type, such as an Integer,
                ' converts under VB rules, so 0 becomes False and any non-zero number becomes
                ' True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for deleting a plugin. It shares its pattern with the other Delete
    ''' classes above it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeletePluginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Accessing Result on a cancelled call throws InvalidOperationException, so
                ' cancellation has to be checked through Cancelled, not through Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for deleting a point of sale. It is the last of the Delete group, and
    ''' the Get classes that follow return typed data instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeletePointOfSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' First wrapper whose reply is an array, here Catalog(). The cast is a reference conversion,
    ''' so Result hands back the same array instance stored in results, not a copy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedCatalogsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Catalog()
            Get
                Me.RaiseExceptionIfNecessary
                ' Succeeds only if slot 0 really holds a Catalog array, or an array of a type
                ' derived from Catalog. Anything else raises InvalidCastException. A Nothing
                ' element passes through as Nothing, so handlers must allow both Nothing and a
                ' zero-length array.
                Return CType(Me.results(0),Catalog())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Client(). Every handler of one event receives this same args
    ''' instance, so editing the returned array's elements in one handler is visible to the next.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedClientsOfClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Client()
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds Nothing, Result returns Nothing instead of throwing. A loop over
                ' Result must therefore test for Nothing before it reads Length.
                Return CType(Me.results(0),Client())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Contractor(). It pairs by name with the Boolean
    ''' SetAssignedContractorsOfIdentificationType wrapper further down.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedContractorsOfIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Contractor()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast checks the runtime type only. Elements of the returned array may still
                ' be Nothing, and nothing here filters them out.
                Return CType(Me.results(0),Contractor())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as DestinationCatalog(), an element type distinct from the
    ''' Catalog() returned by the plain catalog-assignment wrapper above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DestinationCatalog()
            Get
                Me.RaiseExceptionIfNecessary
                ' An array of plain Catalog stored in slot 0 would fail this cast with
                ' InvalidCastException, because array covariance only works toward a base element
                ' type.
                Return CType(Me.results(0),DestinationCatalog())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Destination(). It mirrors the Boolean
    ''' SetAssignedDestinationsOfOrganization wrapper near the end of the group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedDestinationsOfOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Destination()
            Get
                Me.RaiseExceptionIfNecessary
                ' A zero-length Destination array is returned as such, and Length is 0. Nothing in
                ' slot 0 also comes back unchanged as Nothing.
                Return CType(Me.results(0),Destination())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as IdentificationIssuer(). The GetIdentificationIssuers wrapper
    ''' further down returns the same element type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationIssuer()
            Get
                Me.RaiseExceptionIfNecessary
                ' Holds only when the element is an IdentificationIssuer array. The error check on
                ' the previous line has already run, so a failed call never reaches this cast.
                Return CType(Me.results(0),IdentificationIssuer())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as SalesChannel(). Its sibling for sales channels of a sales
    ''' channel returns a different element type, SalesChannelSharingInfo().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedSalesChannelsOfCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SalesChannel()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesChannel())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Unlike the catalog variant, this wrapper's Result is typed SalesChannelSharingInfo(), not
    ''' SalesChannel(). Code that handles both must not treat the two results as interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAssignedSalesChannelsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SalesChannelSharingInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' A SalesChannel array in slot 0 fails here with InvalidCastException, because the
                ' two element types are distinct.
                Return CType(Me.results(0),SalesChannelSharingInfo())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Catalog(), the same element type as the assigned-catalogs
    ''' wrapper, so results from both can feed the same Catalog-handling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCatalogInvitationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Catalog()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Catalog())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' First wrapper whose reply is a single object, ClientGroup. A Nothing in slot 0 yields
    ''' Nothing, so callers must check it before reading members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClientGroup
            Get
                Me.RaiseExceptionIfNecessary
                ' Object-to-class cast: the element must be a ClientGroup or a type derived from
                ' it, otherwise InvalidCastException.
                Return CType(Me.results(0),ClientGroup)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as ClientGroupType, the data class declared later in this file
    ''' with Id and Name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetClientGroupTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClientGroupType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the very ClientGroupType instance held in slot 0, so setting Id or Name
                ' on it alters the object other handlers see.
                Return CType(Me.results(0),ClientGroupType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array counterpart of the previous wrapper: Result is ClientGroupType().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetClientGroupTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClientGroupType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClientGroupType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as ClientGroup(), the list form of the single GetClientGroup
    ''' wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetClientGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ClientGroup()
            Get
                Me.RaiseExceptionIfNecessary
                ' A single ClientGroup stored in slot 0 does not convert to ClientGroup() and
                ' raises InvalidCastException, so the single and list wrappers are not
                ' interchangeable.
                Return CType(Me.results(0),ClientGroup())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as IdentificationIssuer(), the same element type as the
    ''' assigned-issuers wrapper above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationIssuersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationIssuer()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),IdentificationIssuer())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as IdentificationType. Nothing in slot 0 yields Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),IdentificationType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as IdentificationType(), the list form of the previous class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdentificationTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As IdentificationType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),IdentificationType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Organization(). It pairs with the Boolean
    ''' SetInvitedOrganizationsOfCatalog wrapper at the end of the group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvitedOrganizationsOfCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Organization()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Organization())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Notification(). GetNotifications below returns the same type,
    ''' so one handler body can serve both results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Notification()
            Get
                Me.RaiseExceptionIfNecessary
                ' For a reply of three notifications, slot 0 holds one Notification array of
                ' Length 3, not three separate slots. Only index 0 is read.
                Return CType(Me.results(0),Notification())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as Notification(), identical in shape to GetMessages above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNotificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Notification()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Notification())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as PluginInfo. Because Plugin derives from PluginInfo, a Plugin
    ''' instance in slot 0 also casts here without error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPluginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PluginInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PluginInfo)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as PluginInfo(). Through array covariance, a Plugin() stored in
    ''' slot 0 also passes this cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPluginsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PluginInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' When a Plugin() array is returned as PluginInfo(), storing a plain PluginInfo
                ' into one of its elements raises ArrayTypeMismatchException.
                Return CType(Me.results(0),PluginInfo())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as PointOfSale for the lookup by device id. Its Result has the
    ''' same type as GetPointOfSale's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPointOfSaleByDeviceIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PointOfSale
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds Nothing, for example when no match came back, Result is Nothing
                ' and not an exception. Callers must test for it.
                Return CType(Me.results(0),PointOfSale)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as PointOfSale. Apart from its name it is identical to the
    ''' device-id variant above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPointOfSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PointOfSale
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PointOfSale)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as PointOfSale(), the list form of the two single lookups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPointOfSalesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PointOfSale()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PointOfSale())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as KeyListElement(). SavePublicKeyList below answers with a
    ''' Boolean, not with an id string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPublicKeyListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As KeyListElement()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same KeyListElement array instance that was stored, so edits to its
                ' elements are shared by every handler of the event.
                Return CType(Me.results(0),KeyListElement())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Single-object wrapper typed as SalesChannel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SalesChannel
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesChannel)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Array-result wrapper typed as SalesChannel(), the list form of the previous class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSalesChannelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SalesChannel()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SalesChannel())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' First wrapper whose reply is a String. The Save group mostly uses this type, while the Set
    ''' group answers with Booleans.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Under Option Strict Off a non-String element is converted, so a Boolean True
                ' becomes "True". Nothing stays Nothing, so an absent reply reads as Nothing, not
                ' as an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving a client group type. It has the same shape as
    ''' SaveClientGroup above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveClientGroupTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving an identification type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving a message. The string is returned as received; no parsing
    ''' or validation happens here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving a plugin.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SavePluginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving a point of sale.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SavePointOfSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Unlike the other Save wrappers, this one returns a Boolean, so code written for String
    ''' results does not fit here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SavePublicKeyListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' results = {Nothing} gives False, the same as an explicit False in the reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result wrapper for saving a sales channel. It is the last String-typed class in the
    ''' group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Starts the Set group, where every wrapper returns a Boolean. This one covers assigning
    ''' catalogs to a sales channel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedCatalogsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning clients to a client group, the write counterpart of the
    ''' Client() getter above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedClientsOfClientGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning contractors to an identification type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedContractorsOfIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning destination catalogs to a sales channel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning destinations to an organization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedDestinationsOfOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning identification issuers to an identification type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for assigning sales channels to a catalog.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedSalesChannelsOfCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for sales channels of a single sales channel. The next class differs
    ''' only by the plural in its name, so the two are easy to mix up in handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedSalesChannelsOfSalesChannelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper whose name ends in the plural SalesChannels. Apart from the name it
    ''' is identical to the previous class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetAssignedSalesChannelsOfSalesChannelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Boolean-result wrapper for inviting organizations to a catalog, the write counterpart of the
    ''' Organization() getter above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetInvitedOrganizationsOfCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As in every wrapper above, only slot 0 is read, and the error check has already
                ' run on the previous line.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class


    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class ChipType
        
        ''' <summary>
        ''' Backing field, initially Nothing. XmlSerializer works through the public property, and a
        ''' Nothing value is left out of the output instead of being written as an empty element.
        ''' </summary>
        Private codeField As String
        
        ''' <summary>
        ''' Plain pass-through with no validation or trimming, so any string, including Nothing or
        ''' an empty string, is stored as given.
        ''' </summary>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Backing field for Name. Like codeField it is a private field, which the Serializable
        ''' attribute still includes in binary serialization.
        ''' </summary>
        Private nameField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Partial Class ChipTypeSearchCriteria
        
        ''' <summary>
        ''' Sole field of this criteria type, initially Nothing. The type's XML namespace differs
        ''' from ChipType's, so the two serialize under different qualified names even though both
        ''' have a Name.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Only one criterion exists. Leaving it Nothing omits the element from the XML entirely.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class ClientGroupType
        
        ''' <summary>
        ''' Identifier held as a String, not a number, so comparisons are ordinal or culture-aware
        ''' string comparisons, not numeric ones.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Setting Id does nothing beyond storing the value. Nothing here checks for duplicates or
        ''' for an empty value.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Display name beside Id, with no link between the two fields.
        ''' </summary>
        Private nameField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class ClientProperty
        
        ''' <summary>
        ''' Key of a key/value pair. Nothing in this class prevents two ClientProperty objects from
        ''' having the same key.
        ''' </summary>
        Private keyField As String
        
        ''' <summary>
        ''' Stores the key unchanged. Case and surrounding spaces are kept, so "A" and "a " are
        ''' different keys.
        ''' </summary>
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both halves are Strings, so typed values such as numbers must be formatted by whoever
        ''' sets them and parsed by whoever reads them.
        ''' </summary>
        Private valueField As String
        
        ''' <summary>
        ''' Key and Value are set independently. An object with a key but a Nothing value is allowed
        ''' and serializes without a Value element.
        ''' </summary>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class Plugin
        Inherits PluginInfo
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class BlockingTransferSystemTimer
        Inherits DALTALIN.ConfigurationService.DispatchingSystemTimer
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class UntransferredCancellationsSystemTimer
        Inherits DALTALIN.ConfigurationService.DispatchingSystemTimer
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class ConsumptionCheckSystemTimer
        Inherits DALTALIN.ConfigurationService.DispatchingSystemTimer
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class OrderRetrySystemTimer
        Inherits DALTALIN.ConfigurationService.DispatchingSystemTimer
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class GateDescriptor
        Inherits LocationDescriptor
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class CheckpointDescriptor
        Inherits LocationDescriptor
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Partial Class AreaDescriptor
        Inherits LocationDescriptor
    End Class

    Partial Public Class ConfigurationService
        
        ''' <summary>
        ''' Holds Nothing until a handler is attached. In VB, RaiseEvent on an event with no
        ''' handlers does nothing, so no subscriber check is needed before raising it.
        ''' </summary>
        Public Event DeleteChipTypeCompleted As DeleteChipTypeCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attach with AddHandler or with WithEvents and Handles. Several handlers may be
        ''' attached, and they run in the order they were added.
        ''' </summary>
        Public Event DeleteUserCompleted As DeleteUserCompletedEventHandler
        
        ''' <summary>
        ''' As a multicast event, one handler that throws stops the handlers after it from running,
        ''' and the exception reaches the code that raised the event.
        ''' </summary>
        Public Event GetAssignedContractorsOfDestinationCompleted As GetAssignedContractorsOfDestinationCompletedEventHandler
        
        ''' <summary>
        ''' Detaching uses RemoveHandler with the same delegate. A handler that is never removed
        ''' keeps its target object reachable as long as this instance lives.
        ''' </summary>
        Public Event GetAssignedContractorsOfOrganizationCompleted As GetAssignedContractorsOfOrganizationCompletedEventHandler
        
        ''' <summary>
        ''' Handlers run on whatever thread raises the event. Touching UI controls from a handler
        ''' may need marshalling to the UI thread.
        ''' </summary>
        Public Event GetAssignedSalesChannelsOfOrganizationCompleted As GetAssignedSalesChannelsOfOrganizationCompletedEventHandler
        
        ''' <summary>
        ''' Shares the event pattern of the others in this class. The delegate type fixes the
        ''' handler's parameter list.
        ''' </summary>
        Public Event GetChipTypeCompleted As GetChipTypeCompletedEventHandler
        
        ''' <summary>
        ''' List counterpart of GetChipTypeCompleted. Handlers of the two events are attached
        ''' separately.
        ''' </summary>
        Public Event GetChipTypesCompleted As GetChipTypesCompletedEventHandler
        
        ''' <summary>
        ''' Event for retrieving a single identification issuer. It is separate from the plural
        ''' event on the next declaration.
        ''' </summary>
        Public Event GetIdentificationIssuerCompleted As GetIdentificationIssuerCompletedEventHandler
        
        ''' <summary>
        ''' Shares its stem with GetIdentificationIssuersCompletedEventArgs above. The handler's
        ''' delegate type decides which args type it receives.
        ''' </summary>
        Public Event GetIdentificationIssuersCompleted As GetIdentificationIssuersCompletedEventHandler
        
        ''' <summary>
        ''' Shares its stem with GetSalesChannelCompletedEventArgs, whose Result is one SalesChannel
        ''' that may be Nothing.
        ''' </summary>
        Public Event GetSalesChannelCompleted As GetSalesChannelCompletedEventHandler
        
        ''' <summary>
        ''' Shares its stem with GetSalesChannelsCompletedEventArgs, whose Result is a
        ''' SalesChannel() that may be Nothing or empty.
        ''' </summary>
        Public Event GetSalesChannelsCompleted As GetSalesChannelsCompletedEventHandler
        
        ''' <summary>
        ''' Event for fetching a single user. No user args type appears in this file, so the result
        ''' shape is set by its delegate.
        ''' </summary>
        Public Event GetUserCompleted As GetUserCompletedEventHandler
        
        ''' <summary>
        ''' List counterpart of GetUserCompleted. Both events may be subscribed at the same time
        ''' without interfering.
        ''' </summary>
        Public Event GetUsersCompleted As GetUsersCompletedEventHandler
        
        ''' <summary>
        ''' Event for saving a chip type. The ChipType data class above carries the Code and Name
        ''' that such a save deals with.
        ''' </summary>
        Public Event SaveChipTypeCompleted As SaveChipTypeCompletedEventHandler
        
        ''' <summary>
        ''' Event for saving an identification issuer, alongside the single and list retrieval
        ''' events above.
        ''' </summary>
        Public Event SaveIdentificationIssuerCompleted As SaveIdentificationIssuerCompletedEventHandler
        
        ''' <summary>
        ''' Shares its stem with SaveSalesChannelCompletedEventArgs, whose Result is a String
        ''' converted from slot 0.
        ''' </summary>
        Public Event SaveSalesChannelCompleted As SaveSalesChannelCompletedEventHandler
        
        ''' <summary>
        ''' Event for saving a user, completing the user trio of get, list and save.
        ''' </summary>
        Public Event SaveUserCompleted As SaveUserCompletedEventHandler
        
        ''' <summary>
        ''' Shares its stem with SetAssignedCatalogsOfSalesChannelCompletedEventArgs, whose Result
        ''' is a Boolean that reads False when slot 0 is Nothing.
        ''' </summary>
        Public Event SetAssignedCatalogsOfSalesChannelCompleted As SetAssignedCatalogsOfSalesChannelCompletedEventHandler
        
        ''' <summary>
        ''' Event for assigning contractors to a destination. It pairs with
        ''' GetAssignedContractorsOfDestinationCompleted above.
        ''' </summary>
        Public Event SetAssignedContractorsOfDestinationCompleted As SetAssignedContractorsOfDestinationCompletedEventHandler
        
        ''' <summary>
        ''' Event for assigning contractors to an organization. It pairs with the matching Get event
        ''' declared earlier in this class.
        ''' </summary>
        Public Event SetAssignedContractorsOfOrganizationCompleted As SetAssignedContractorsOfOrganizationCompletedEventHandler
        
        ''' <summary>
        ''' Last of the Set events, pairing with GetAssignedSalesChannelsOfOrganizationCompleted.
        ''' Each event keeps its own handler list, so subscribing to one never triggers another.
        ''' </summary>
        Public Event SetAssignedSalesChannelsOfOrganizationCompleted As SetAssignedSalesChannelsOfOrganizationCompletedEventHandler
    End Class
End Namespace
