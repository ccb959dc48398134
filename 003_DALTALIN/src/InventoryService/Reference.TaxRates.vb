' Holds the data classes for the XML messages of a tax-rate service, plus argument classes for its
' asynchronous calls. Each class only stores values in backing fields; XmlSerializer turns each
' public property into an element in the namespace set by the class's XmlType attribute. A
' GetTaxRatesRequest carries a catalog id and its response carries an array of tax rates. A
' GetTaxRateRequest carries one tax rate id and its response carries one tax rate. The two
' completed-event classes keep the object array from an asynchronous call and hand back its first
' entry as the typed response, after rethrowing any error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService

    ''' <summary>
    ''' A tax rate with its country, validity start date and fiscal id, serialized in the
    ''' catalog-data namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/catalogdata")>  _
    Public Class TaxRateItem

        ''' <summary>
        ''' The setter stores the percentage as given, with no range or sign check.
        ''' </summary>
        Private taxRatePercentageField As Decimal

        ''' <summary>
        ''' An enum is a value type and can never be Nothing, so an unset code looks like the enum's
        ''' default member; CountryCodeSpecified tells the two apart.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum

        ''' <summary>
        ''' Under XmlSerializer's Specified convention, CountryCode is written only while this is
        ''' True. On read it is set True only when the element was present.
        ''' </summary>
        Private countryCodeFieldSpecified As Boolean

        Private validFromField As Date

        Private fiscalIdField As String

        Public Property TaxRatePercentage() As Decimal
            Get
                Return Me.taxRatePercentageField
            End Get
            Set
                Me.taxRatePercentageField = value
            End Set
        End Property

        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it only controls whether CountryCode is
        ''' emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as xs:date, so only the calendar day is written. A value of 14:30 on some day
        ''' comes back as midnight of that day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing value leaves the element out of the XML.
        ''' </summary>
        Public Property FiscalId() As String
            Get
                Return Me.fiscalIdField
            End Get
            Set
                Me.fiscalIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A plain string key/value pair in the common-data namespace; neither member is validated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/commondata")>  _
    Public Class ClientProperty

        Private keyField As String

        Private valueField As String

        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The request body for fetching the tax rates of one catalog, identified by CatalogId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")>  _
    Public Class GetTaxRatesRequest

        Private catalogIdField As String

        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The response body listing tax rates; a Nothing array and an empty array serialize
    ''' differently.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")>  _
    Public Class GetTaxRatesResponse

        Private taxRatesField() As TaxRate

        ''' <summary>
        ''' The array is written as a wrapper element with one child per entry in the catalog-data
        ''' namespace. With IsNullable False, Nothing entries are skipped rather than written as nil
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/catalogdata", IsNullable:=false)>  _
        Public Property TaxRates() As TaxRate()
            Get
                Return Me.taxRatesField
            End Get
            Set
                Me.taxRatesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The request body for fetching a single tax rate by its id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")>  _
    Public Class GetTaxRateRequest

        Private taxRateIdField As String

        Public Property TaxRateId() As String
            Get
                Return Me.taxRateIdField
            End Get
            Set
                Me.taxRateIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The response body holding the single tax rate found, or Nothing if the element was absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")>  _
    Public Class GetTaxRateResponse

        Private taxRateField As TaxRate

        Public Property TaxRate() As TaxRate
            Get
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Delivers the outcome of the asynchronous call for the list of tax rates to the completion
    ''' handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxRatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The raw result array from the call; only index 0, the response object, is read.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the error, the cancel flag and the caller's state object, which
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetTaxRatesResponse
            Get
                ' Throws before any result is touched if the call failed or was cancelled. The
                ' error is wrapped in a TargetInvocationException, and a cancellation raises an
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' The cast fails with InvalidCastException if the first entry is not a
                ' GetTaxRatesResponse.
                Return CType(Me.results(0),GetTaxRatesResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The same pattern as the list version, for the call that returns one tax rate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxRateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed; it is not copied.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetTaxRateResponse
            Get
                ' A failed or cancelled call throws here, so reading Result is only meaningful on
                ' success.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the response object, cast to the single-rate response type.
                Return CType(Me.results(0),GetTaxRateResponse)
            End Get
        End Property
    End Class
End Namespace
