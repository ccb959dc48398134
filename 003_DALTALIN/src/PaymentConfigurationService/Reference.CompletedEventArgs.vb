' These types serve a payment configuration web service client. They carry two of its
' request/response messages and deliver the outcome of its asynchronous calls. The two message
' classes each wrap one object, and XmlSerializer maps them as anonymous types in the service's
' message namespace. Every other class derives from AsyncCompletedEventArgs and is built inside
' this assembly from a finished call's results array, its exception, its cancellation flag and the
' caller's state object. An event handler then reads Result, which rethrows a failure or
' cancellation before casting element 0 of the array to the operation's return type. A handler
' should check Error and Cancelled first, or be ready to catch.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PaymentConfigurationService
    
    ''' <summary>
    ''' AnonymousType:=true makes XmlSerializer treat this class as an unnamed complex type, so no
    ''' type name of its own appears in the schema. Its element is placed in the namespace given in
    ''' the attribute. Serializable also allows runtime serialization of the single field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class GetExchangeRateResponse
        
        ''' <summary>
        ''' Backing store for ExchangeRate. It stays Nothing until assigned, and XmlSerializer
        ''' leaves a Nothing reference member out of the XML by default.
        ''' </summary>
        Private exchangeRateField As ExchangeRate
        
        ''' <summary>
        ''' Both the getter and the setter must stay public, because XmlSerializer reads and writes
        ''' only public read/write members. The setter is what fills this value when a response is
        ''' deserialized.
        ''' </summary>
        Public Property ExchangeRate() As ExchangeRate
            Get
                Return Me.exchangeRateField
            End Get
            Set
                Me.exchangeRateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request message holding one search object. It has the same serialization shape and namespace
    ''' as GetExchangeRateResponse, so the two map into the same message schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")>  _
    Public Class GetExchangeRatesRequest
        
        ''' <summary>
        ''' Backing store for SearchCriteria. A request sent while this is Nothing carries no
        ''' criteria element.
        ''' </summary>
        Private searchCriteriaField As ExchangeRatesSearchCriteria
        
        ''' <summary>
        ''' Callers set this before sending. XmlSerializer uses the public setter in the other
        ''' direction when it deserializes.
        ''' </summary>
        Public Property SearchCriteria() As ExchangeRatesSearchCriteria
            Get
                Return Me.searchCriteriaField
            End Get
            Set
                Me.searchCriteriaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the asynchronous version query. Its Result yields the operation's
    ''' response object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array reference passed to the constructor is stored as is, with no copy, and only
        ''' index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base constructor stores exception,
        ''' cancelled and userState, which AsyncCompletedEventArgs exposes as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read repeats the check and the cast. Nothing is cached, so reading twice after a
        ''' failure throws twice.
        ''' </summary>
        Public ReadOnly Property Result() As GetVersionResponse
            Get
                ' If Error is not Nothing, this throws TargetInvocationException with Error as the
                ' inner exception. If Cancelled is True, it throws InvalidOperationException.
                ' Either way the cast below never runs for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing array raises NullReferenceException and an empty array raises
                ' IndexOutOfRangeException. An element of another type raises
                ' InvalidCastException, while a Nothing element is returned as Nothing.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for saving one payment type. It has the same check-then-cast flow as the
    ''' version result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SavePaymentTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only element 0 matters here, so any later elements in the array are ignored.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the save response only after RaiseExceptionIfNecessary has passed.
        ''' </summary>
        Public ReadOnly Property Result() As SavePaymentTypeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SavePaymentTypeResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the bulk payment type save. Its result is a single response object, not
    ''' an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveAllPaymentTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancellation and user state go to the base class unchanged, and this class
        ''' keeps only the results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A failed bulk save surfaces here as the wrapped exception, not as a Nothing result.
        ''' </summary>
        Public ReadOnly Property Result() As SaveAllPaymentTypesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveAllPaymentTypesResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for saving one bank card issuer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveBankCardIssuerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rethrows on error or cancellation, then casts element 0 to SaveBankCardIssuerResponse.
        ''' </summary>
        Public ReadOnly Property Result() As SaveBankCardIssuerResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveBankCardIssuerResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the bulk bank card issuer save. It has the same single-object result
    ''' pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveAllBankCardIssuersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result type is the bulk response wrapper, so any per-item detail lives inside that
        ''' object.
        ''' </summary>
        Public ReadOnly Property Result() As SaveAllBankCardIssuersResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveAllBankCardIssuersResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for setting the main currency code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetMainCurrencyCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this is the only way to observe a server fault for this call, other than
        ''' checking Error directly.
        ''' </summary>
        Public ReadOnly Property Result() As SetMainCurrencyCodeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SetMainCurrencyCodeResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for setting currency roundings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetCurrencyRoundingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws before casting if the call was cancelled, so a handler must test Cancelled before
        ''' it reads this.
        ''' </summary>
        Public ReadOnly Property Result() As SetCurrencyRoundingsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SetCurrencyRoundingsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for saving a currency.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveCurrencyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casts element 0 to SaveCurrencyResponse after the failure check.
        ''' </summary>
        Public ReadOnly Property Result() As SaveCurrencyResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveCurrencyResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for reading the main currency code. The code arrives wrapped in its response
    ''' object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMainCurrencyCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The response wrapper is returned as is, so callers unwrap the code from it themselves.
        ''' </summary>
        Public ReadOnly Property Result() As GetMainCurrencyCodeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetMainCurrencyCodeResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for reading currency roundings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrencyRoundingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Follows the same rethrow-then-cast sequence as every other Result here.
        ''' </summary>
        Public ReadOnly Property Result() As GetCurrencyRoundingsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCurrencyRoundingsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for reading one currency.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrencyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns Nothing, not an exception, if element 0 itself is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As GetCurrencyResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCurrencyResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for listing currencies. Unlike the wrapper-returning results, this one
    ''' returns an array directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrenciesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The cast is a reference conversion of the whole array, with no element copy. For
        ''' example, if element 0 is a Currency() of length 3, the same three-item array is
        ''' returned, and changes to it are visible to anyone else holding it.
        ''' </summary>
        Public ReadOnly Property Result() As Currency()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Currency())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for looking up a payment type by id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPaymentTypeByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casts element 0 to GetPaymentTypeByIdResponse once the call is known to have succeeded.
        ''' </summary>
        Public ReadOnly Property Result() As GetPaymentTypeByIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetPaymentTypeByIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for listing payment types. It returns a PaymentType array rather than a
    ''' response wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPaymentTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' An empty array and Nothing are distinct outcomes here, and both pass through the cast
        ''' unchanged.
        ''' </summary>
        Public ReadOnly Property Result() As PaymentType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PaymentType())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for looking up a bank card issuer by id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBankCardIssuerByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rethrows a recorded failure before the cast, as every other Result here does.
        ''' </summary>
        Public ReadOnly Property Result() As GetBankCardIssuerByIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetBankCardIssuerByIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for listing bank card issuers. The result is a BankCardIssuer array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBankCardIssuersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Element 0 must already be a BankCardIssuer(). An array of a different element type
        ''' raises InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As BankCardIssuer()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),BankCardIssuer())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for saving one exchange rate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveExchangeRateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the save response object after the error and cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As SaveExchangeRateResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveExchangeRateResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the bulk exchange rate save.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveAllExchangeRatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casts element 0 to SaveAllExchangeRatesResponse after RaiseExceptionIfNecessary.
        ''' </summary>
        Public ReadOnly Property Result() As SaveAllExchangeRatesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveAllExchangeRatesResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for reading one exchange rate. Its Result is the GetExchangeRateResponse
    ''' class declared at the top, whose ExchangeRate property holds the value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetExchangeRateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A successful call can still yield a response whose ExchangeRate is Nothing when the
        ''' element was absent from the XML.
        ''' </summary>
        Public ReadOnly Property Result() As GetExchangeRateResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetExchangeRateResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the exchange rate search. It returns the matching rates as an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetExchangeRatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the array element 0 holds after the failure check. For example, a search
        ''' matching two rates yields a two-item ExchangeRate().
        ''' </summary>
        Public ReadOnly Property Result() As ExchangeRate()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ExchangeRate())
            End Get
        End Property
    End Class
    
End Namespace
