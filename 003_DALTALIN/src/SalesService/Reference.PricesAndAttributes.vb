' Provides the client side of a SOAP sales service: a proxy part that turns asynchronous
' completions into a typed event and checks whether a service URL is local, plus the data classes
' that XmlSerializer maps to and from message XML. Every data class is a set of private fields
' behind plain properties, so the XML shape comes entirely from the attributes. Value-type members
' paired with a *Specified flag are optional elements, choice identifiers pick between alternative
' element names, and XmlInclude lists let abstract types such as AttributeValue and Identification
' carry concrete subtypes. Price results form a tree: CalculatedOrderPrice holds
' CalculatedOrderItemPrice nodes, which nest recursively and point to CalculatedPrice, Price,
' TaxDetail, Rule, CalculatedOffer and Attribute objects. AuthenticationHeader, with its
' SalesContext, travels as a SOAP header beside each call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' VB backs this event with a hidden field named GetETicketInfosCompletedEvent that holds
        ''' the combined handler delegate; it stays Nothing until the first AddHandler, which is
        ''' what the completion callback below tests before raising.
        ''' </summary>
        Public Event GetETicketInfosCompleted As GetETicketInfosCompletedEventHandler
        
        ''' <summary>
        ''' Takes Object rather than a typed argument so that it fits a general callback delegate;
        ''' the value it receives must be an InvokeCompletedEventArgs, because the body casts it
        ''' without checking first.
        ''' </summary>
        Private Sub OnGetETicketInfosOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the results, any error and the cancelled flag are dropped
            ' here without notice, so a caller that wants the outcome must subscribe before
            ' starting the asynchronous call.
            If (Not (Me.GetETicketInfosCompletedEvent) Is Nothing) Then
                ' CType throws InvalidCastException when arg is some other type; when arg is
                ' Nothing the cast yields Nothing, and reading invokeArgs.Results on the next line
                ' then throws NullReferenceException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as the raw object array, and the typed event-args class
                ' reads the operation's return value out of it; Error, Cancelled and UserState are
                ' forwarded unchanged, and Me becomes the sender, so a handler can tell proxies
                ' apart and match the call by its user state.
                RaiseEvent GetETicketInfosCompleted(Me, New GetETicketInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overloads keeps this signature beside the inherited ones while passing straight to the
        ''' base class; userState must be the same object that was handed in when the asynchronous
        ''' call started, since that is how the base class finds the pending call to cancel.
        ''' </summary>
        Public Overloads Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Null and empty input return False before any parsing, so the Uri constructor below
            ' never sees Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for relative or malformed strings, so any other
            ' non-empty value must be an absolute URI or the exception reaches the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold; String.Compare with OrdinalIgnoreCase makes "LOCALHOST"
            ' and "localhost" equal without culture rules, and ports below 1024, including scheme
            ' defaults such as 80 and 443, fail the first test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader", IsNullable:=false)>  _
    Partial Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Inherits SoapHeader, so an instance assigned to the proxy is written into the SOAP
        ''' header block; the XmlRoot attribute above forbids a nil root element. Each string
        ''' property left as Nothing produces no element of its own.
        ''' </summary>
        Private clientNameField As String
        
        ''' <summary>
        ''' Kept apart from ClientName; nothing in this class copies one value into the other or
        ''' checks that they agree, so each one must be set on its own.
        ''' </summary>
        Private workingClientNameField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' The setter stores the value as given and nothing in this class encodes it, so the header
        ''' carries exactly this string as element text.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' A nested object in the same header namespace; when it is Nothing the SalesContext
        ''' element is left out of the header.
        ''' </summary>
        Private salesContextField As SalesContext
        
        ''' <summary>
        ''' Only passed through: this class neither creates nor checks a correlation value, so
        ''' whatever the caller sets is what the header carries.
        ''' </summary>
        Private correlationIdField As String
        
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
            End Set
        End Property
        
        Public Property WorkingClientName() As String
            Get
                Return Me.workingClientNameField
            End Get
            Set
                Me.workingClientNameField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property and its type share the name SalesContext; in the As clause VB resolves the
        ''' name to the type, and within the class Me.SalesContext reaches the property.
        ''' </summary>
        Public Property SalesContext() As SalesContext
            Get
                Return Me.salesContextField
            End Get
            Set
                Me.salesContextField = value
            End Set
        End Property
        
        Public Property CorrelationId() As String
            Get
                Return Me.correlationIdField
            End Get
            Set
                Me.correlationIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/soapheader")>  _
    Partial Public Class SalesContext
        
        ''' <summary>
        ''' Holds two independent either-or choices, each stored as one string plus an enum that
        ''' names the element used for it; the string alone cannot tell the serializer which element
        ''' to write.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' The discriminator for itemField; left unset it holds the enum's zero value, so the
        ''' element name follows from that member and not from anything the caller meant.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        Private item1Field As String
        
        Private item1ElementNameField As Item1ChoiceType
        
        ''' <summary>
        ''' XmlChoiceIdentifier ties Item to ItemElementName: on writing, the enum value picks
        ''' whether the text goes out as PointOfSaleId or PointOfSaleName; on reading, the
        ''' serializer fills both. Example: Item = "42" with ItemElementName set to the
        ''' PointOfSaleId member writes a PointOfSaleId element with text 42. Changing Item without
        ''' checking ItemElementName can send a value under the wrong name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PointOfSaleId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PointOfSaleName", GetType(String)),  _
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
        ''' XmlIgnore stops the discriminator from being written as an element of its own; it only
        ''' steers the choice on Item.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The same choice pattern as Item, choosing between SalesChannelId and SalesChannelName
        ''' through Item1ElementName; the two choices are independent, so one may use an id while
        ''' the other uses a name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("SalesChannelName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("Item1ElementName")>  _
        Public Property Item1() As String
            Get
                Return Me.item1Field
            End Get
            Set
                Me.item1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ignored in the XML like ItemElementName; it must be set together with Item1 for the
        ''' intended element to be written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Item1ElementName() As Item1ChoiceType
            Get
                Return Me.item1ElementNameField
            End Get
            Set
                Me.item1ElementNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class Money
        
        ''' <summary>
        ''' A Decimal with no Specified flag is always written, so an unset amount goes out as 0
        ''' rather than being left out.
        ''' </summary>
        Private amountField As Decimal
        
        ''' <summary>
        ''' An enum field is never Nothing, so an unset currency is written as the enum's zero
        ''' member; callers must set it explicitly alongside Amount.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/paymentdata")>  _
    Partial Public Class PaymentItem
        
        ''' <summary>
        ''' The payment type and bankcard issuer are plain strings passed through as they are; this
        ''' class does not check either one against any list.
        ''' </summary>
        Private paymentTypeIdField As String
        
        Private bankcardIssuerIdField As String
        
        ''' <summary>
        ''' Amount, AmountForeignCurrency and RoundingDifference are separate Money objects, each
        ''' with its own currency code; nothing here converts between them or checks that they add
        ''' up.
        ''' </summary>
        Private amountField As Money
        
        Private amountForeignCurrencyField As Money
        
        Private roundingDifferenceField As Money
        
        ''' <summary>
        ''' The value of SortOrder counts only together with sortOrderFieldSpecified; a Short holds
        ''' -32768 to 32767.
        ''' </summary>
        Private sortOrderField As Short
        
        ''' <summary>
        ''' XmlSerializer writes the SortOrder element only when this flag is True, and sets it to
        ''' True when it reads the element. Example: SortOrder = 3 with the flag left False sends no
        ''' SortOrder element at all, so setting the value without the flag changes nothing on the
        ''' wire.
        ''' </summary>
        Private sortOrderFieldSpecified As Boolean
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Follows the same pattern as SortOrder: bookingDateTimeFieldSpecified decides whether the
        ''' element is written at all.
        ''' </summary>
        Private bookingDateTimeField As Date
        
        Private bookingDateTimeFieldSpecified As Boolean
        
        Public Property PaymentTypeId() As String
            Get
                Return Me.paymentTypeIdField
            End Get
            Set
                Me.paymentTypeIdField = value
            End Set
        End Property
        
        Public Property BankcardIssuerId() As String
            Get
                Return Me.bankcardIssuerIdField
            End Get
            Set
                Me.bankcardIssuerIdField = value
            End Set
        End Property
        
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property AmountForeignCurrency() As Money
            Get
                Return Me.amountForeignCurrencyField
            End Get
            Set
                Me.amountForeignCurrencyField = value
            End Set
        End Property
        
        Public Property RoundingDifference() As Money
            Get
                Return Me.roundingDifferenceField
            End Get
            Set
                Me.roundingDifferenceField = value
            End Set
        End Property
        
        Public Property SortOrder() As Short
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing leaves the Description element out; an empty string still writes an empty
        ''' element.
        ''' </summary>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" maps the Date to xs:date, so only the calendar day is written and any
        ''' time of day is dropped; a value read back has its time set to midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BookingDateTime() As Date
            Get
                Return Me.bookingDateTimeField
            End Get
            Set
                Me.bookingDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True for BookingDateTime to be sent; when a response omits the element it
        ''' stays False and BookingDateTime keeps its default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BookingDateTimeSpecified() As Boolean
            Get
                Return Me.bookingDateTimeFieldSpecified
            End Get
            Set
                Me.bookingDateTimeFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Partial Public Class CalculatedOrderPrice
        
        ''' <summary>
        ''' The root of a price result: one overall price plus one node for each order item, and
        ''' each node may hold further nodes of its own.
        ''' </summary>
        Private cumulatedPriceField As Price
        
        Private orderItemPricesField() As CalculatedOrderItemPrice
        
        Public Property CumulatedPrice() As Price
            Get
                Return Me.cumulatedPriceField
            End Get
            Set
                Me.cumulatedPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArrayItem with IsNullable False writes an OrderItemPrices wrapper holding one
        ''' CalculatedOrderItemPrice element per entry and does not write null entries as nil; a
        ''' Nothing array leaves the wrapper out, so readers must handle Nothing as well as empty.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderItemPrices() As CalculatedOrderItemPrice()
            Get
                Return Me.orderItemPricesField
            End Get
            Set
                Me.orderItemPricesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Partial Public Class Price
        
        ''' <summary>
        ''' Net and gross amounts are both optional, each governed by its own Specified flag, so a
        ''' Price may carry either one, both or neither; nothing here computes one amount from the
        ''' other.
        ''' </summary>
        Private amountNetField As Decimal
        
        Private amountNetFieldSpecified As Boolean
        
        Private amountGrossField As Decimal
        
        Private amountGrossFieldSpecified As Boolean
        
        ''' <summary>
        ''' CurrencyCode has no flag and is always written; an unset value goes out as the enum's
        ''' zero member.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Serialized with XmlElement rather than XmlArray, so each TaxDetail appears as a repeated
        ''' TaxDetails element directly inside Price with no wrapper element around them.
        ''' </summary>
        Private taxDetailsField() As TaxDetail
        
        Private calculateFromPreviousAmountField As Boolean
        
        Private calculateFromPreviousAmountFieldSpecified As Boolean
        
        ''' <summary>
        ''' NetPrice has no Specified flag, so False is written even when the caller never set it;
        ''' readers cannot tell an explicit False from a missing value.
        ''' </summary>
        Private netPriceField As Boolean
        
        Public Property AmountNet() As Decimal
            Get
                Return Me.amountNetField
            End Get
            Set
                Me.amountNetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for AmountNet to be written. Example: AmountNet = 10.00 with this flag
        ''' False sends no AmountNet element, and a response without one leaves AmountNet at 0 with
        ''' the flag False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountNetSpecified() As Boolean
            Get
                Return Me.amountNetFieldSpecified
            End Get
            Set
                Me.amountNetFieldSpecified = value
            End Set
        End Property
        
        Public Property AmountGross() As Decimal
            Get
                Return Me.amountGrossField
            End Get
            Set
                Me.amountGrossField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Governs AmountGross in the same way, independent of AmountNetSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountGrossSpecified() As Boolean
            Get
                Return Me.amountGrossFieldSpecified
            End Get
            Set
                Me.amountGrossFieldSpecified = value
            End Set
        End Property
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is fixed as "TaxDetails" for each item; renaming the property would not
        ''' change the XML name, but changing this attribute would.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxDetails")>  _
        Public Property TaxDetails() As TaxDetail()
            Get
                Return Me.taxDetailsField
            End Get
            Set
                Me.taxDetailsField = value
            End Set
        End Property
        
        Public Property CalculateFromPreviousAmount() As Boolean
            Get
                Return Me.calculateFromPreviousAmountField
            End Get
            Set
                Me.calculateFromPreviousAmountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only when this is True is CalculateFromPreviousAmount written; otherwise the element is
        ''' left out and the Boolean value is ignored.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CalculateFromPreviousAmountSpecified() As Boolean
            Get
                Return Me.calculateFromPreviousAmountFieldSpecified
            End Get
            Set
                Me.calculateFromPreviousAmountFieldSpecified = value
            End Set
        End Property
        
        Public Property NetPrice() As Boolean
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Partial Public Class TaxDetail
        
        ''' <summary>
        ''' A single tax line within a Price; Name and TaxShortName are strings passed through as
        ''' they are.
        ''' </summary>
        Private nameField As String
        
        Private taxValueField As Decimal
        
        ''' <summary>
        ''' TaxValue is optional under this flag, while TaxAmount has no flag and is always written,
        ''' so a detail with only an amount still sends TaxAmount and may leave out TaxValue.
        ''' </summary>
        Private taxValueFieldSpecified As Boolean
        
        Private taxAmountField As Decimal
        
        Private taxShortNameField As String
        
        ''' <summary>
        ''' Held as a String because the element is xs:integer, which has no fixed range; a string
        ''' keeps any number of digits without overflow, but the caller must supply integer text.
        ''' </summary>
        Private sortOrderField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property TaxValue() As Decimal
            Get
                Return Me.taxValueField
            End Get
            Set
                Me.taxValueField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxValueSpecified() As Boolean
            Get
                Return Me.taxValueFieldSpecified
            End Get
            Set
                Me.taxValueFieldSpecified = value
            End Set
        End Property
        
        Public Property TaxAmount() As Decimal
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
            End Set
        End Property
        
        Public Property TaxShortName() As String
            Get
                Return Me.taxShortNameField
            End Get
            Set
                Me.taxShortNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "integer" marks the string as xs:integer in the schema; sorting on this value
        ''' needs a numeric parse first, because comparing the strings orders "10" before "9".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property SortOrder() As String
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Partial Public Class CalculatedOrderItemPrice
        
        ''' <summary>
        ''' One node in a recursive price tree: its own prices, a quantity, and two child arrays of
        ''' the same type for add-on products and package contents. Walking a whole order means
        ''' recursing into AdditionalProductPrices and PackageItemPrices, either of which may be
        ''' Nothing.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' CumulatedPrice is a plain Price, while OrderItemPrice is the full CalculatedPrice with
        ''' offers and rules; nothing in this class fills one from the other or adds up the
        ''' children.
        ''' </summary>
        Private cumulatedPriceField As Price
        
        Private orderItemPriceField As CalculatedPrice
        
        ''' <summary>
        ''' An unsigned 64-bit count with no Specified flag, so it is always written, as 0 when
        ''' unset; negative quantities cannot be represented.
        ''' </summary>
        Private quantityField As ULong
        
        Private additionalProductPricesField() As CalculatedOrderItemPrice
        
        Private packageItemPricesField() As CalculatedOrderItemPrice
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property CumulatedPrice() As Price
            Get
                Return Me.cumulatedPriceField
            End Get
            Set
                Me.cumulatedPriceField = value
            End Set
        End Property
        
        Public Property OrderItemPrice() As CalculatedPrice
            Get
                Return Me.orderItemPriceField
            End Get
            Set
                Me.orderItemPriceField = value
            End Set
        End Property
        
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Wrapped in an AdditionalProductPrices element holding CalculatedOrderItemPrice items;
        ''' null entries are not written, and a Nothing array leaves the wrapper out.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property AdditionalProductPrices() As CalculatedOrderItemPrice()
            Get
                Return Me.additionalProductPricesField
            End Get
            Set
                Me.additionalProductPricesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same wrapping rule as AdditionalProductPrices; a package node may nest further package
        ''' nodes to any depth.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PackageItemPrices() As CalculatedOrderItemPrice()
            Get
                Return Me.packageItemPricesField
            End Get
            Set
                Me.packageItemPricesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class CalculatedPrice
        
        ''' <summary>
        ''' Base price, best price with the rule that produced it, the list of evaluated offers,
        ''' attributes and a duration, plus a success flag and an error text.
        ''' </summary>
        Private basePriceField As Price
        
        Private bestPriceField As Price
        
        Private bestPriceRuleField As Rule
        
        Private calculatedOffersField() As CalculatedOffer
        
        Private attributesField() As Attribute
        
        Private calculatedDurationField As Value
        
        ''' <summary>
        ''' Success is a plain Boolean that is always written, and the error text is a separate
        ''' string; nothing here links them, so callers should read both rather than assume one
        ''' implies the other.
        ''' </summary>
        Private successField As Boolean
        
        Private priceCalculationErrorMessageField As String
        
        Public Property BasePrice() As Price
            Get
                Return Me.basePriceField
            End Get
            Set
                Me.basePriceField = value
            End Set
        End Property
        
        Public Property BestPrice() As Price
            Get
                Return Me.bestPriceField
            End Get
            Set
                Me.bestPriceField = value
            End Set
        End Property
        
        Public Property BestPriceRule() As Rule
            Get
                Return Me.bestPriceRuleField
            End Get
            Set
                Me.bestPriceRuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each CalculatedOffer pairs a Price with its Rule; the wrapper element is left out when
        ''' the array is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CalculatedOffers() As CalculatedOffer()
            Get
                Return Me.calculatedOffersField
            End Get
            Set
                Me.calculatedOffersField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Attribute items are qualified with the commoncatalogdata namespace, unlike this
        ''' type's own inventorymsgs namespace; dropping that Namespace argument would make the
        ''' items unreadable by a peer that expects catalog-namespace elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As [Attribute]()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Value holds an amount and a unit, so the duration must be read together with its Unit
        ''' and not as a bare number.
        ''' </summary>
        Public Property CalculatedDuration() As Value
            Get
                Return Me.calculatedDurationField
            End Get
            Set
                Me.calculatedDurationField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        Public Property PriceCalculationErrorMessage() As String
            Get
                Return Me.priceCalculationErrorMessageField
            End Get
            Set
                Me.priceCalculationErrorMessageField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class Rule
        
        ''' <summary>
        ''' A rule has an Id, a plain Name and a Description that can hold several languages.
        ''' </summary>
        Private idField As String
        
        Private nameField As String
        
        Private descriptionField() As LocalizedText
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The LocalizedText items use the commondata namespace; the wrapper is left out when the
        ''' array is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class LocalizedText
        
        ''' <summary>
        ''' An enum language code paired with a text; arrays of these carry translations, and
        ''' nothing checks that language codes are unique, so duplicates come through in the order
        ''' received.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum
        
        Private textField As String
        
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Partial Public Class CalculatedOffer
        
        ''' <summary>
        ''' Pairs the price produced by an offer with the rule that produced it; either reference
        ''' may be Nothing when its element is missing.
        ''' </summary>
        Private offerPriceField As Price
        
        Private offerRuleField As Rule
        
        Public Property OfferPrice() As Price
            Get
                Return Me.offerPriceField
            End Get
            Set
                Me.offerPriceField = value
            End Set
        End Property
        
        Public Property OfferRule() As Rule
            Get
                Return Me.offerRuleField
            End Get
            Set
                Me.offerRuleField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class Attribute
        Inherits BaseAttribute
        
        ''' <summary>
        ''' Extends BaseAttribute, so Key and Value come from the base class while type id,
        ''' localized name, variability, meta info and sort order are added here.
        ''' </summary>
        Private attributeTypeIdField As String
        
        ''' <summary>
        ''' Localized names as a wrapped array of LocalizedText items in the commondata namespace.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private isVariableField As Boolean
        
        Private metaInfoField As String
        
        ''' <summary>
        ''' An unsigned sort position, written only when sortOrderFieldSpecified is True; an unset
        ''' position is left out of the XML rather than sent as 0.
        ''' </summary>
        Private sortOrderField As ULong
        
        Private sortOrderFieldSpecified As Boolean
        
        Public Property AttributeTypeId() As String
            Get
                Return Me.attributeTypeIdField
            End Get
            Set
                Me.attributeTypeIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property IsVariable() As Boolean
            Get
                Return Me.isVariableField
            End Get
            Set
                Me.isVariableField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An opaque string passed through without parsing.
        ''' </summary>
        Public Property MetaInfo() As String
            Get
                Return Me.metaInfoField
            End Get
            Set
                Me.metaInfoField = value
            End Set
        End Property
        
        Public Property SortOrder() As ULong
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Attribute)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BaseAttribute
        
        ''' <summary>
        ''' XmlInclude(GetType(Attribute)) on this class lets the serializer write and read an
        ''' Attribute wherever a BaseAttribute is declared, marking it with xsi:type.
        ''' </summary>
        Private keyField As String
        
        ''' <summary>
        ''' Declared as the abstract AttributeValue, so the object at runtime is one of the subtypes
        ''' listed in that class's XmlInclude attributes and is written with an xsi:type naming it.
        ''' Example: reading a decimal means TryCast(attr.Value, DecimalAttributeValue), whose Value
        ''' holds the number; the cast yields Nothing when the attribute holds another kind.
        ''' </summary>
        Private valueField As AttributeValue
        
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property Value() As AttributeValue
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BooleanAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateTimeAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedLongAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LongAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DecimalAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IntAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StringAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ImageAttributeValue)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class AttributeValue
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class DecimalAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' The concrete decimal kind of AttributeValue; its Value is always written, as 0 when
        ''' unset.
        ''' </summary>
        Private valueField As Decimal
        
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BinaryAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Written as base64 text, which grows by a third: 3 bytes become 4 characters, and 10
        ''' bytes become 16 characters once the final group is padded.
        ''' </summary>
        Private valueField() As Byte
        
        ''' <summary>
        ''' Describes the bytes in Value; this class does not check that the two agree.
        ''' </summary>
        Private mimetypeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Property Mimetype() As String
            Get
                Return Me.mimetypeField
            End Get
            Set
                Me.mimetypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class Image
        
        ''' <summary>
        ''' Image type, three unsigned dimensions and the raw data; it does not inherit from
        ''' AttributeValue.
        ''' </summary>
        Private imageTypeField As ImageTypeEnum
        
        Private heightField As ULong
        
        Private widthField As ULong
        
        ''' <summary>
        ''' Length is stored apart from Data, and nothing here sets it from Data.Length or checks
        ''' the two against each other.
        ''' </summary>
        Private lengthField As ULong
        
        Private dataField() As Byte
        
        Public Property ImageType() As ImageTypeEnum
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property
        
        Public Property Height() As ULong
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        Public Property Width() As ULong
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        Public Property Length() As ULong
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as base64Binary; a Nothing array leaves the Data element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Partial Public Class Value
        
        ''' <summary>
        ''' A decimal amount with a unit enum, always written together, since neither has a
        ''' Specified flag.
        ''' </summary>
        Private amountField As Decimal
        
        Private unitField As ValueUnitEnum
        
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property Unit() As ValueUnitEnum
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Partial Public Class CodedTicketItemReplacement
        
        ''' <summary>
        ''' Pairs old and new serial numbers with old and new identifications; all four are
        ''' independent, and nothing here checks that old and new differ.
        ''' </summary>
        Private oldPermissionSerialNumberField As String
        
        Private newPermissionSerialNumberField As String
        
        ''' <summary>
        ''' The declared type is the abstract Identification, so each side may hold a different
        ''' concrete subtype, each marked with its own xsi:type.
        ''' </summary>
        Private oldIdentificationField As Identification
        
        Private newIdentificationField As Identification
        
        Public Property OldPermissionSerialNumber() As String
            Get
                Return Me.oldPermissionSerialNumberField
            End Get
            Set
                Me.oldPermissionSerialNumberField = value
            End Set
        End Property
        
        Public Property NewPermissionSerialNumber() As String
            Get
                Return Me.newPermissionSerialNumberField
            End Get
            Set
                Me.newPermissionSerialNumberField = value
            End Set
        End Property
        
        Public Property OldIdentification() As Identification
            Get
                Return Me.oldIdentificationField
            End Get
            Set
                Me.oldIdentificationField = value
            End Set
        End Property
        
        Public Property NewIdentification() As Identification
            Get
                Return Me.newIdentificationField
            End Get
            Set
                Me.newIdentificationField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HashedCreditCard)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ETicketAbleIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class Identification
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class HashedCreditCard
        Inherits Identification
        
        ''' <summary>
        ''' Holds card details already reduced to hashed and masked strings; this class stores them
        ''' as given and does no hashing or masking itself.
        ''' </summary>
        Private hashedNoField As String
        
        Private maskedNoField As String
        
        Private cardTypeField As String
        
        Public Property HashedNo() As String
            Get
                Return Me.hashedNoField
            End Get
            Set
                Me.hashedNoField = value
            End Set
        End Property
        
        Public Property MaskedNo() As String
            Get
                Return Me.maskedNoField
            End Get
            Set
                Me.maskedNoField = value
            End Set
        End Property
        
        Public Property CardType() As String
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class LicensePlateIdentification
        Inherits Identification
        
        ''' <summary>
        ''' Country is an enum with no Specified flag, so it is always written, as the zero member
        ''' when unset; the other fields are strings, left out when Nothing.
        ''' </summary>
        Private licenseNoField As String
        
        Private countryField As CountryCodeEnum
        
        Private provinceField As String
        
        Private licenseTypeField As String
        
        Private vehicleField As String
        
        Public Property LicenseNo() As String
            Get
                Return Me.licenseNoField
            End Get
            Set
                Me.licenseNoField = value
            End Set
        End Property
        
        Public Property Country() As CountryCodeEnum
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property Province() As String
            Get
                Return Me.provinceField
            End Get
            Set
                Me.provinceField = value
            End Set
        End Property
        
        Public Property LicenseType() As String
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        Public Property Vehicle() As String
            Get
                Return Me.vehicleField
            End Get
            Set
                Me.vehicleField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentification)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptor)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class ETicketAbleIdentification
        Inherits Identification
        
        ''' <summary>
        ''' An abstract layer between Identification and its e-ticket-capable subtypes; its own
        ''' XmlInclude list repeats those subtypes so that they resolve when this type is the
        ''' declared one, and any new subtype must be added to both lists.
        ''' </summary>
        Private eTicketDataField As ETicketData
        
        Public Property ETicketData() As ETicketData
            Get
                Return Me.eTicketDataField
            End Get
            Set
                Me.eTicketDataField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Partial Public Class ETicketData
        
        ''' <summary>
        ''' Recipient address, delivery type and ticket-system result for one identification; each
        ''' reference left as Nothing drops its element.
        ''' </summary>
        Private recipientEmailField As String
        
        ''' <summary>
        ''' The property and its type share the name DeliveryType, resolved by VB as with
        ''' SalesContext.
        ''' </summary>
        Private deliveryTypeField As DeliveryType
        
        Private eTicketSystemResultField As ETicketSystemResult
        
        Public Property RecipientEmail() As String
            Get
                Return Me.recipientEmailField
            End Get
            Set
                Me.recipientEmailField = value
            End Set
        End Property
        
        Public Property DeliveryType() As DeliveryType
            Get
                Return Me.deliveryTypeField
            End Get
            Set
                Me.deliveryTypeField = value
            End Set
        End Property
        
        Public Property ETicketSystemResult() As ETicketSystemResult
            Get
                Return Me.eTicketSystemResultField
            End Get
            Set
                Me.eTicketSystemResultField = value
            End Set
        End Property
    End Class
End Namespace
