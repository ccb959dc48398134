' Defines the XML message types for a contact web service and the argument objects that carry the
' outcome of its asynchronous calls. Three plain data classes hold request and response bodies,
' and the XML serializer maps their properties to elements in the service's message namespaces.
' Each completed-event-args class wraps one finished call. Code in the same assembly builds it
' from a result array, an exception, a cancelled flag and the caller's user state. A handler then
' reads Result, which rethrows any stored error or cancellation before it casts the first array
' element to the operation's response type.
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
    ''' Request body that lists the contacts whose expiration dates are wanted. Because
    ''' AnonymousType is true, the serializer treats this class as an inline type of its element
    ''' rather than a named schema type. Serializable allows formatter-based serialization of
    ''' instances, and DebuggerStepThrough makes the debugger step over these accessors instead of
    ''' into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class GetContactsExpirationDatesRequest
        
        ''' <summary>
        ''' Backing array for ContactIds, Nothing until assigned. The setter stores the array
        ''' reference as given, so later changes the caller makes to that array's elements are seen
        ''' by this instance.
        ''' </summary>
        Private contactIdsField() As String
        
        ''' <summary>
        ''' The wrapper element takes the property name in the message namespace, while each string
        ''' becomes an element named Id in the common-data namespace. For example, ids "a" and "b"
        ''' serialize as one ContactIds element holding two Id children. IsNullable false means
        ''' items are never written with an xsi:nil marker.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property ContactIds() As String()
            Get
                Return Me.contactIdsField
            End Get
            Set
                Me.contactIdsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body that pairs with the expiration-dates request. It holds one
    ''' ContactExpirationDates entry per returned contact. That type's members are defined
    ''' elsewhere.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class GetContactsExpirationDatesResponse
        
        ''' <summary>
        ''' Holds the array exactly as the serializer or a caller assigned it. No copy or validation
        ''' takes place, and it stays Nothing if the response carried no such element.
        ''' </summary>
        Private contactsExpirationDatesField() As ContactExpirationDates
        
        ''' <summary>
        ''' No item name is given, so each array element is written under the type name
        ''' ContactExpirationDates in the contact-data namespace. The wrapper element keeps the
        ''' property name in the message namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IsNullable:=false)>  _
        Public Property ContactsExpirationDates() As ContactExpirationDates()
            Get
                Return Me.contactsExpirationDatesField
            End Get
            Set
                Me.contactsExpirationDatesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body that describes the remote system and service. It carries no attributes on its
    ''' properties, so each element name equals the property name in the message namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class GetVersionResponse
        
        ''' <summary>
        ''' Every version component below is a String, not a number. Ordinal comparison misorders
        ''' them: "10" sorts before "9". Callers that need ordering must parse each part themselves
        ''' first.
        ''' </summary>
        Private systemNameField As String
        
        Private serviceNameField As String
        
        Private majorVersionField As String
        
        Private minorVersionField As String
        
        Private microVersionField As String
        
        ''' <summary>
        ''' Date is a value type, so when the element is absent the field keeps its default of
        ''' January 1 of year 1. A missing date therefore cannot be told apart from that real value.
        ''' </summary>
        Private systemDateField As Date
        
        Private systemVersionField As String
        
        Private systemBuildNumberField As String
        
        ''' <summary>
        ''' Plain pass-through properties with no checks. Assigning Nothing to any String property
        ''' is accepted and simply leaves that element out or empty when serialized.
        ''' </summary>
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
        
        ''' <summary>
        ''' Unlike the other members, this property returns a value type, so reading it never yields
        ''' Nothing.
        ''' </summary>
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
    ''' Outcome of an asynchronous paged contacts call. The inherited Error, Cancelled and UserState
    ''' come from the base AsyncCompletedEventArgs. The typed Result reads this class's own results
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsPagedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array supplied by the completing code. Only element zero is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to the same assembly. The base constructor stores exception,
        ''' cancelled and userState, which back Error, Cancelled and UserState. UserState is passed
        ''' through unchanged, so a handler can match a completion to the call that started it when
        ''' several calls are outstanding.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference without checking it. A null or empty array is accepted here,
            ' and the problem shows up only when Result is read.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactsPagedResponse
            Get
                ' Must run before the cast. If Error is set, it throws a TargetInvocationException
                ' whose InnerException is that error. Otherwise, if Cancelled is true, it throws
                ' an InvalidOperationException. Without this step a failed call would return a
                ' meaningless cast of whatever the array holds.
                Me.RaiseExceptionIfNecessary
                ' The CType from Object yields Nothing for a null element and throws
                ' InvalidCastException for an element of another type. A null array raises
                ' NullReferenceException, and an empty one raises IndexOutOfRangeException.
                Return CType(Me.results(0),GetContactsPagedResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the paged args, but typed for the compressed paged response. Handlers should
    ''' check Error and Cancelled first, or catch around Result, because a failed call throws on
    ''' read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsCompressedPagedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactsCompressedPagedResponse
            Get
                ' For example, if Error holds a SoapException, this line throws
                ' TargetInvocationException and the SoapException is found on its InnerException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactsCompressedPagedResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the plain contacts query. Result yields a GetContactsResponse once
    ''' the call finished without error or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactsResponse
            Get
                ' Throws on every read while the stored state is failed or cancelled, not only on
                ' the first read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the compressed contacts query. Result casts element zero to
    ''' GetContactsCompressedResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsCompressedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactsCompressedResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactsCompressedResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a single-contact fetch. The cast response may be Nothing if the
    ''' completing code stored a null first element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the compressed single-contact fetch. Its construction and checks
    ''' are the same as for the uncompressed variant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactCompressedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactCompressedResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactCompressedResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for deleting one contact. Even for a delete, the outcome arrives as a
    ''' typed response object rather than a flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DeleteContactResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteContactResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for deleting a contact group. Reading Result on a cancelled call raises
    ''' InvalidOperationException rather than returning Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteContactGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DeleteContactGroupResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteContactGroupResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for deleting several contacts in one call. Result casts the first array
    ''' element to DeleteContactsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteContactsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DeleteContactsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteContactsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for creating a contact. Any data returned by the service is read
    ''' through Result only after the error check passes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreateContactResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateContactResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for updating a contact. The inherited UserState is available even when
    ''' Result would throw, so a handler can still identify which update failed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateContactResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateContactResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching one contact address. Result returns
    ''' GetContactAddressResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactAddressResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactAddressResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching several contact addresses. Only the first results element
    ''' is used, whatever the array's length.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactAddressesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactAddressesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactAddressesResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for creating a contact address. The results array is kept by reference
    ''' as passed to the Friend constructor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateContactAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreateContactAddressResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateContactAddressResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for updating one contact address. They are typed for
    ''' UpdateContactAddressResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateContactAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateContactAddressResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateContactAddressResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the address update whose name uses the plural Contacts. They are
    ''' typed for UpdateContactsAddressResponse, which is distinct from the single-address update
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateContactsAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateContactsAddressResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateContactsAddressResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching one contact image. Result casts element zero to
    ''' GetContactImageResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactImageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactImageResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactImageResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching several contact images. Their checks are identical to the
    ''' single-image variant, but the response type differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactImagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactImagesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactImagesResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for saving a contact image. A wrong element type in results surfaces as
    ''' InvalidCastException on read, not at construction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveContactImageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SaveContactImageResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveContactImageResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for deleting a contact image. They are typed for
    ''' DeleteContactImageResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteContactImageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DeleteContactImageResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteContactImageResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for listing a group's members. Result yields GetGroupMembersResponse
    ''' after the inherited error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupMembersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetGroupMembersResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetGroupMembersResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for adding a member to a group. They are built only by code in the same
    ''' assembly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddGroupMemberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddGroupMemberResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddGroupMemberResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for removing a member from a group. The pattern is the same as for the
    ''' add operation, with RemoveGroupMemberResponse as the result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveGroupMemberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RemoveGroupMemberResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RemoveGroupMemberResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for saving a contact group. Result throws if Error is set, even when
    ''' results also holds an object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveContactGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SaveContactGroupResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveContactGroupResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching one contact group. They are typed for
    ''' GetContactGroupResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactGroupResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactGroupResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for fetching several contact groups. Result casts element zero to
    ''' GetContactGroupsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactGroupsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactGroupsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for looking up a group's owner from a group id. The answer arrives
    ''' wrapped in GetContactGroupOwnerIdByGroupIdResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupOwnerIdByGroupIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetContactGroupOwnerIdByGroupIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetContactGroupOwnerIdByGroupIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for looking up group ids from an owner id. Unlike the other args
    ''' classes, Result yields a bare String array instead of a response object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactGroupIdsByGroupOwnerIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast succeeds only when element zero really is a String array, and a null
                ' element yields Nothing. Handlers should therefore treat Nothing and an empty
                ' array as separate cases.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
End Namespace
