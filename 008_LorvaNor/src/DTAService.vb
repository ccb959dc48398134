Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Adds quantity limits, variable price input, a validity period id and extra product items to
''' Product. The XmlInclude list names PackageProduct, TicketProduct and ValidationProduct, so an
''' XmlSerializer built for this type can write and read those subclasses under an xsi:type
''' attribute; serializing an unlisted subclass through a MerchandizeProduct reference makes
''' XmlSerializer throw InvalidOperationException. XmlType puts the type in the catalog namespace,
''' Serializable lets formatters copy its private fields, and DebuggerStepThrough makes the debugger
''' step over its accessors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageProduct)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketProduct)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationProduct))>  _
Public Class MerchandizeProduct
    Inherits Product
    
    ''' <summary>
    ''' Plain Boolean with no Specified flag and no DefaultValue, so XmlSerializer writes it on
    ''' every serialization and an explicit False reaches the receiver instead of being left out.
    ''' </summary>
    Private contactRequiredField As Boolean
    
    ''' <summary>
    ''' Reference to the variable-price settings. While it is Nothing, XmlSerializer writes no
    ''' element for it, and reading XML that lacks the element leaves it Nothing.
    ''' </summary>
    Private variablePriceInputField As VariablePriceInput
    
    ''' <summary>
    ''' Upper issue limit as an unsigned 64-bit value. It is written only while
    ''' maxIssueQuantityFieldSpecified is True, so a stored 0 can mean either an explicit zero limit
    ''' or no limit sent.
    ''' </summary>
    Private maxIssueQuantityField As ULong
    
    ''' <summary>
    ''' Companion flag for maxIssueQuantityField. XmlSerializer writes the MaxIssueQuantity element
    ''' only when this is True and sets it to True when it reads that element, so after
    ''' deserialization it tells whether the limit was present.
    ''' </summary>
    Private maxIssueQuantityFieldSpecified As Boolean
    
    ''' <summary>
    ''' Lower issue limit; like the maximum, it stays out of the XML unless
    ''' minIssueQuantityFieldSpecified is True, and nothing in this class keeps it at or below the
    ''' maximum.
    ''' </summary>
    Private minIssueQuantityField As ULong
    
    ''' <summary>
    ''' Presence flag for minIssueQuantityField, following the same Specified convention: False on a
    ''' new object, so a fresh product sends no minimum at all.
    ''' </summary>
    Private minIssueQuantityFieldSpecified As Boolean
    
    ''' <summary>
    ''' Id of a validity period kept as text; it is passed through unchanged, and Nothing leaves the
    ''' element out of the XML.
    ''' </summary>
    Private issueValidityPeriodIdField As String
    
    ''' <summary>
    ''' Extra items attached to this product. Serialized as an AdditionalProductItems wrapper
    ''' element holding one child per array entry; a Nothing array writes no wrapper, and a
    ''' zero-length array writes an empty one.
    ''' </summary>
    Private additionalProductItemsField() As AdditionalProductItemMapItem
    
    '''<remarks/>
    Public Property ContactRequired() As Boolean
        Get
            ' Returns the stored flag as is; every accessor in this class reads or writes its
            ' backing field directly, with no derived logic or validation.
            Return Me.contactRequiredField
        End Get
        Set
            ' Any value is kept; since the member has no Specified flag, both True and False
            ' appear in the next serialized output.
            Me.contactRequiredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property VariablePriceInput() As VariablePriceInput
        Get
            ' Returns the same reference that was last assigned or deserialized, or Nothing if
            ' neither happened.
            Return Me.variablePriceInputField
        End Get
        Set
            ' Assigning Nothing here removes the VariablePriceInput element from the next
            ' serialization.
            Me.variablePriceInputField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property MaxIssueQuantity() As ULong
        Get
            ' Returns the stored number even while MaxIssueQuantitySpecified is False, so callers
            ' must check that flag to tell a missing limit from a limit of 0.
            Return Me.maxIssueQuantityField
        End Get
        Set
            ' Does not touch MaxIssueQuantitySpecified: for example MaxIssueQuantity = 5 with the
            ' flag still False serializes no MaxIssueQuantity element at all, and the receiver
            ' never sees the 5.
            Me.maxIssueQuantityField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MaxIssueQuantitySpecified() As Boolean
        Get
            ' XmlIgnore keeps this flag out of the XML itself; XmlSerializer finds it by the
            ' Specified naming convention and uses it only to decide on the MaxIssueQuantity
            ' element.
            Return Me.maxIssueQuantityFieldSpecified
        End Get
        Set
            ' Setting True while the field is still 0 sends an explicit zero limit; setting False
            ' suppresses whatever value is stored.
            Me.maxIssueQuantityFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property MinIssueQuantity() As ULong
        Get
            ' Read together with MinIssueQuantitySpecified, exactly as MaxIssueQuantity is read
            ' with its flag; the value alone cannot show whether a minimum was received.
            Return Me.minIssueQuantityField
        End Get
        Set
            ' No comparison with MaxIssueQuantity happens here, so a minimum of 8 and a maximum of
            ' 3 are both stored and sent as given.
            Me.minIssueQuantityField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MinIssueQuantitySpecified() As Boolean
        Get
            ' False on a new object, and set to True by XmlSerializer only when a MinIssueQuantity
            ' element was present in the input.
            Return Me.minIssueQuantityFieldSpecified
        End Get
        Set
            ' Must be set to True alongside MinIssueQuantity for the minimum to be written;
            ' flipping it back to False drops the element again without clearing the stored value.
            Me.minIssueQuantityFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IssueValidityPeriodId() As String
        Get
            ' Returns the id text exactly as received; no lookup of the period it refers to
            ' happens here.
            Return Me.issueValidityPeriodIdField
        End Get
        Set
            ' Stores the string unchanged; Nothing keeps the element out of the serialized
            ' product.
            Me.issueValidityPeriodIdField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
    Public Property AdditionalProductItems() As AdditionalProductItemMapItem()
        Get
            ' Returns the array reference itself, so a caller that changes its elements changes
            ' what this product will serialize next.
            Return Me.additionalProductItemsField
        End Get
        Set
            ' Keeps the given array reference rather than copying it; XmlArrayItem with IsNullable
            ' False means Nothing entries are not written as nil elements.
            Me.additionalProductItemsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Class PackageProduct
    Inherits MerchandizeProduct
    
    ''' <summary>
    ''' Smallest number of package items, paired with a Specified flag in the same way as the
    ''' quantity limits inherited from MerchandizeProduct.
    ''' </summary>
    Private minItemQuantityField As ULong
    
    ''' <summary>
    ''' Presence flag for minItemQuantityField; while False, the MinItemQuantity element is omitted
    ''' no matter what number is stored.
    ''' </summary>
    Private minItemQuantityFieldSpecified As Boolean
    
    ''' <summary>
    ''' Contents of the package. XmlSerializer writes the inherited MerchandizeProduct elements
    ''' first and then this class's elements, so PackageItems comes after AdditionalProductItems in
    ''' the output.
    ''' </summary>
    Private packageItemsField() As PackageItem
    
    '''<remarks/>
    Public Property MinItemQuantity() As ULong
        Get
            ' Returns the stored count even when MinItemQuantitySpecified is False; check the flag
            ' before treating 0 as a real minimum.
            Return Me.minItemQuantityField
        End Get
        Set
            ' Does not set MinItemQuantitySpecified, so assigning for example 2 alone leaves the
            ' package without a MinItemQuantity element.
            Me.minItemQuantityField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MinItemQuantitySpecified() As Boolean
        Get
            ' XmlIgnore keeps the flag itself out of the document; XmlSerializer sets it to True
            ' on reading a MinItemQuantity element.
            Return Me.minItemQuantityFieldSpecified
        End Get
        Set
            ' Set to True together with MinItemQuantity to send the minimum; nothing else in this
            ' class sets it.
            Me.minItemQuantityFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
    Public Property PackageItems() As PackageItem()
        Get
            ' Returns the array reference last assigned or deserialized, or Nothing when no
            ' PackageItems wrapper was present in the input.
            Return Me.packageItemsField
        End Get
        Set
            ' Keeps the given array reference; a Nothing array omits the PackageItems wrapper, and
            ' with IsNullable False on the items, Nothing entries are not written as nil elements.
            Me.packageItemsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationProduct))>  _
Public Class TicketProduct
    Inherits MerchandizeProduct
    
    ''' <summary>
    ''' Starts True to match DefaultValue(true) on Coding. XmlSerializer leaves the element out
    ''' while the value equals that default, and a reader that finds no element keeps this
    ''' initializer, so True survives the round trip without being written.
    ''' </summary>
    Private codingField As Boolean = true
    
    ''' <summary>
    ''' Same arrangement as codingField: initialized to True in line with DefaultValue(true), so
    ''' only a False value produces a Printing element.
    ''' </summary>
    Private printingField As Boolean = true
    
    ''' <summary>
    ''' Starts at no, the first member of NoOptionalMandatoryEnum and therefore its zero value.
    ''' Without a DefaultValue or Specified flag, PhotoRequired is written on every serialization,
    ''' including when it is still no.
    ''' </summary>
    Private photoRequiredField As NoOptionalMandatoryEnum = NoOptionalMandatoryEnum.no
    
    ''' <summary>
    ''' Explicitly False, which is also the Boolean default; there is no DefaultValue attribute, so
    ''' DepotPossible is always written.
    ''' </summary>
    Private depotPossibleField As Boolean = false
    
    ''' <summary>
    ''' No initializer, so a new ticket product starts with False; like DepotPossible it is always
    ''' serialized.
    ''' </summary>
    Private predatingPossibleField As Boolean
    
    ''' <summary>
    ''' Id of the default ticket medium as text; Nothing leaves the element out, and no check
    ''' against existing media happens here.
    ''' </summary>
    Private defaultTicketMediaIdField As String
    
    ''' <summary>
    ''' Id of a validity category as text, passed through unchanged; Nothing omits the element.
    ''' </summary>
    Private validityCategoryIdField As String
    
    ''' <summary>
    ''' Print mask entries for the ticket, written as a PrintMaskMap wrapper holding one child per
    ''' array entry; a Nothing array writes no wrapper.
    ''' </summary>
    Private printMaskMapField() As PrintMaskMapItem
    
    '''<remarks/>
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property Coding() As Boolean
        Get
            ' Returns True on any instance where Coding was never set and no Coding element was
            ' read, because of the field initializer.
            Return Me.codingField
        End Get
        Set
            ' Setting False is the only way a Coding element appears in the output, since True
            ' equals the declared default and is skipped.
            Me.codingField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property Printing() As Boolean
        Get
            ' Like Coding, returns True unless False was assigned or read from the XML.
            Return Me.printingField
        End Get
        Set
            ' Assigning True hides the element again on the next serialization; only False is ever
            ' written.
            Me.printingField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PhotoRequired() As NoOptionalMandatoryEnum
        Get
            ' Returns no on a fresh instance; any of no, optional or mandatory can come back from
            ' deserialization.
            Return Me.photoRequiredField
        End Get
        Set
            ' Any enumeration value is stored; VB does not reject undefined numeric values here,
            ' and XmlSerializer throws when asked to write a value outside
            ' NoOptionalMandatoryEnum.
            Me.photoRequiredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DepotPossible() As Boolean
        Get
            ' Returns the stored flag; False unless assigned or read as True.
            Return Me.depotPossibleField
        End Get
        Set
            ' Any value is kept and sent, since DepotPossible has no default that would suppress
            ' it.
            Me.depotPossibleField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PredatingPossible() As Boolean
        Get
            ' False on a new instance because the field has no initializer.
            Return Me.predatingPossibleField
        End Get
        Set
            ' Stored and always written; the receiver sees an explicit True or False.
            Me.predatingPossibleField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DefaultTicketMediaId() As String
        Get
            ' Returns the media id text as stored or received.
            Return Me.defaultTicketMediaIdField
        End Get
        Set
            ' Stores the id unchanged; Nothing removes the element from the output.
            Me.defaultTicketMediaIdField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ValidityCategoryId() As String
        Get
            ' Returns the category id text as stored or received.
            Return Me.validityCategoryIdField
        End Get
        Set
            ' Stores the id unchanged; no lookup or format check is done.
            Me.validityCategoryIdField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
    Public Property PrintMaskMap() As PrintMaskMapItem()
        Get
            ' Returns the stored array reference, or Nothing when the input had no PrintMaskMap
            ' wrapper.
            Return Me.printMaskMapField
        End Get
        Set
            ' Keeps the caller's array reference; changes to its elements after this assignment
            ' show up in the next serialization.
            Me.printMaskMapField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Class ValidationProduct
    Inherits TicketProduct
    
    ''' <summary>
    ''' Code text of the validation product. ValidationProduct inherits every TicketProduct and
    ''' MerchandizeProduct member, and XmlSerializer writes those inherited elements before the ones
    ''' declared here.
    ''' </summary>
    Private validationCodeField As String
    
    ''' <summary>
    ''' Kind of validation; its zero value, and so the value on a new instance, is Barcode, the
    ''' first member of ValidationTypeEnum. It is written only while validationTypeFieldSpecified is
    ''' True.
    ''' </summary>
    Private validationTypeField As ValidationTypeEnum
    
    ''' <summary>
    ''' Presence flag for validationTypeField under the Specified convention, so an unset type is
    ''' left out instead of being sent as Barcode.
    ''' </summary>
    Private validationTypeFieldSpecified As Boolean
    
    ''' <summary>
    ''' Decimal validation amount, written only while validationValueFieldSpecified is True; 0 is
    ''' the value when nothing was set or received.
    ''' </summary>
    Private validationValueField As Decimal
    
    ''' <summary>
    ''' Presence flag for validationValueField; True after reading a ValidationValue element, False
    ''' on a new instance.
    ''' </summary>
    Private validationValueFieldSpecified As Boolean
    
    ''' <summary>
    ''' Reference to the validation provider; Nothing omits the element from the XML.
    ''' </summary>
    Private validationProviderField As ValidationProvider
    
    '''<remarks/>
    Public Property ValidationCode() As String
        Get
            ' Returns the code text as stored or received.
            Return Me.validationCodeField
        End Get
        Set
            ' Stores the code unchanged; Nothing omits the element.
            Me.validationCodeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ValidationType() As ValidationTypeEnum
        Get
            ' Returns Barcode when nothing was set, which callers cannot tell from a real Barcode
            ' without ValidationTypeSpecified.
            Return Me.validationTypeField
        End Get
        Set
            ' Does not set ValidationTypeSpecified; assigning Chip alone still sends no
            ' ValidationType element.
            Me.validationTypeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidationTypeSpecified() As Boolean
        Get
            ' XmlIgnore keeps the flag out of the XML; XmlSerializer reads and sets it through the
            ' Specified naming convention.
            Return Me.validationTypeFieldSpecified
        End Get
        Set
            ' Set to True together with ValidationType for the type to be sent.
            Me.validationTypeFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ValidationValue() As Decimal
        Get
            ' Returns 0 when no value was set or received; check ValidationValueSpecified first.
            Return Me.validationValueField
        End Get
        Set
            ' Any Decimal is kept, with no range check; it stays unsent until
            ' ValidationValueSpecified is True.
            Me.validationValueField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValidationValueSpecified() As Boolean
        Get
            ' True only after the value was marked as present or a ValidationValue element was
            ' read.
            Return Me.validationValueFieldSpecified
        End Get
        Set
            ' Setting False drops the ValidationValue element on the next serialization without
            ' clearing the stored amount.
            Me.validationValueFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ValidationProvider() As ValidationProvider
        Get
            ' Returns the provider reference as stored or deserialized, or Nothing.
            Return Me.validationProviderField
        End Get
        Set
            ' Stores the reference as given; Nothing omits the element.
            Me.validationProviderField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetProductCatalogCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Object array produced by the finished GetProductCatalog call; Result reads only its first
    ''' slot.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend limits construction to code in this assembly. exception, cancelled and userState go
    ''' to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Gives the base class the error and cancellation state that RaiseExceptionIfNecessary
        ' checks before any result is read.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the caller's array itself rather than a copy.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Catalog
        Get
            ' Throws before results is touched: a non-Nothing Error comes out wrapped in a
            ' TargetInvocationException, and a cancelled call raises InvalidOperationException.
            ' Handlers that want no exception can check Error and Cancelled first.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to Catalog. A Nothing slot yields Nothing, a slot holding another type
            ' raises InvalidCastException, and a Nothing or empty results array fails on the
            ' index.
            Return CType(Me.results(0),Catalog)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetContractorDataCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the GetContractorData call; only index 0 is used.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The userState passed here comes back as UserState, which lets a handler match this
    ''' completion to the call that started it when several run at once.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Base initialization carries Error, Cancelled and UserState for this completion.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference unchanged.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Contractor
        Get
            ' Rethrows any failure or cancellation, so a Contractor is returned only for a call
            ' that finished normally.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to Contractor; each read of Result repeats the check and the
            ' cast and returns the same reference.
            Return CType(Me.results(0),Contractor)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BookOrdersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the BookOrders call; its first slot holds the whole OrderConfirmation
    ''' array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Called with the completed call's outputs; exception and cancelled decide whether Result may
    ''' be read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Hands error, cancellation and user state to AsyncCompletedEventArgs.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the outer array by reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As OrderConfirmation()
        Get
            ' Throws on failure or cancellation before the confirmations are read.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to an OrderConfirmation array as a whole; elements are not cast one by
            ' one, and a Nothing slot gives Nothing rather than an empty array.
            Return CType(Me.results(0),OrderConfirmation())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CancelItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the CancelItems call; index 0 holds a CancelationError array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Same shape as CancelTicketItemsCompletedEventArgs, but the two are separate types, so a
    ''' handler for one event cannot take the other's arguments.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Stores error, cancellation and user state in the base class.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference as given.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CancelationError()
        Get
            ' Rethrows a failed or cancelled call before the errors are read.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to a CancelationError array; a Nothing slot yields Nothing.
            Return CType(Me.results(0),CancelationError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CancelTicketItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the CancelTicketItems call, whose first slot holds a CancelationError
    ''' array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the completed call's outputs together with its error, cancellation flag and user
    ''' state.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Passes error, cancellation and user state to AsyncCompletedEventArgs.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference unchanged.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CancelationError()
        Get
            ' Throws instead of returning when Error is set or the call was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to CancelationError(), the same result type CancelItems returns.
            Return CType(Me.results(0),CancelationError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BlockIdentificationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the BlockIdentifications call; slot 0 holds an IdentificationError array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend constructor; only code in this assembly builds these arguments for
    ''' BlockIdentificationsCompletedEventHandler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Error, cancellation and user state go to the base class.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As IdentificationError()
        Get
            ' DebuggerStepThrough on the class makes the debugger step over this check; any
            ' TargetInvocationException or InvalidOperationException it raises reaches the caller
            ' of Result.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to an IdentificationError array; a slot of another type raises
            ' InvalidCastException.
            Return CType(Me.results(0),IdentificationError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UnblockIdentificationsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the UnblockIdentifications call, shaped like the one for
    ''' BlockIdentifications.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Takes the finished call's outputs and completion state.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Base initialization supplies Error, Cancelled and UserState.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As IdentificationError()
        Get
            ' Throws on failure or cancellation before reading any result.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to IdentificationError(), the same type BlockIdentifications returns.
            Return CType(Me.results(0),IdentificationError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckOrderConsumptionStatusCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the CheckOrderConsumptionStatus call; slot 0 holds a ConsumptionItem
    ''' array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives outputs, error, cancel flag and user state of the completed call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Forwards the completion state to AsyncCompletedEventArgs.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference as given.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ConsumptionItem()
        Get
            ' Rethrows any error or cancellation first.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to a ConsumptionItem array; a Nothing slot returns Nothing.
            Return CType(Me.results(0),ConsumptionItem())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckOnlineStatusCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the CheckOnlineStatus call, carrying an AccessLocationItem array in slot
    ''' 0.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the outputs and completion state of the call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Error, cancellation and user state go to the base class.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the reference to the outputs array.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As AccessLocationItem()
        Get
            ' Throws instead of returning a result when the call failed or was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to an AccessLocationItem array.
            Return CType(Me.results(0),AccessLocationItem())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPermissionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the GetPermission call; unlike GetPermissions, slot 0 holds a single
    ''' Permission.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Takes the outputs and completion state of a GetPermission call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Passes error, cancellation and user state to AsyncCompletedEventArgs.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Permission
        Get
            ' Rethrows failure or cancellation before the Permission is read.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to one Permission; a Permission array in that slot would raise
            ' InvalidCastException here.
            Return CType(Me.results(0),Permission)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPermissionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the GetPermissions call; slot 0 holds a Permission array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the outputs and completion state of a GetPermissions call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Hands the completion state to the base class.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference unchanged.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Permission()
        Get
            ' Throws when Error is set or the call was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to a Permission array; a Nothing slot yields Nothing rather than an
            ' empty array.
            Return CType(Me.results(0),Permission())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BlockPermissionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the BlockPermissions call; slot 0 holds a PermissionError array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives outputs and completion state of the call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Forwards error, cancellation and user state.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As PermissionError()
        Get
            ' Rethrows any failure or cancellation before the errors are read.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to PermissionError(), the type Unblock and Update permissions
            ' also return.
            Return CType(Me.results(0),PermissionError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UnblockPermissionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the UnblockPermissions call, shaped like the BlockPermissions one.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the finished call's outputs and completion state.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Base initialization supplies Error, Cancelled and UserState.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As PermissionError()
        Get
            ' Throws instead of returning when the call failed or was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to a PermissionError array.
            Return CType(Me.results(0),PermissionError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdatePermissionsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the UpdatePermissions call; slot 0 holds a PermissionError array.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the outputs and completion state of an UpdatePermissions call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Passes error, cancellation and user state to the base class.
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference unchanged.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As PermissionError()
        Get
            ' Rethrows failure or cancellation before any result is read.
            Me.RaiseExceptionIfNecessary
            ' Casts the first slot to PermissionError(); reading Result again repeats the check
            ' and returns the same reference.
            Return CType(Me.results(0),PermissionError())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetVersionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Result array from the GetVersion call; slot 0 holds the Version value.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Receives the outputs and completion state of a GetVersion call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Error, cancellation and user state go to AsyncCompletedEventArgs.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the array reference.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Version
        Get
            ' Throws on failure or cancellation, so a Version is returned only for a call that
            ' finished normally.
            Me.RaiseExceptionIfNecessary
            ' Casts slot 0 to Version, whichever type that name resolves to in this project; a
            ' Nothing slot yields Nothing.
            Return CType(Me.results(0),Version)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum AdditionalProductUsageEnum
    
    '''<remarks/>
    Mandatory
    
    '''<remarks/>
    Recommended
    
    '''<remarks/>
    [Optional]
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum AttributeCategoryEnum
    
    '''<remarks/>
    Any
    
    '''<remarks/>
    Pricing
    
    '''<remarks/>
    Permission
    
    '''<remarks/>
    SalesChannel
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum BarcodeSymbologyEnum
    
    '''<remarks/>
    Standard_2Of5
    
    '''<remarks/>
    Interleaved_2Of5
    
    '''<remarks/>
    EAN
    
    '''<remarks/>
    UPC
    
    '''<remarks/>
    Code_39
    
    '''<remarks/>
    Code_93
    
    '''<remarks/>
    Code_128
    
    '''<remarks/>
    DataMatrix_2D
    
    '''<remarks/>
    MSI
    
    '''<remarks/>
    Other
    
    '''<remarks/>
    QR_Code
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum BitmapPlaceHolderEnum
    
    '''<remarks/>
    B2BImage
    
    '''<remarks/>
    B2CImage
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub BlockIdentificationsCompletedEventHandler(ByVal sender As Object, ByVal e As BlockIdentificationsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub BlockPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As BlockPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum BlockingReasonEnum
    
    '''<remarks/>
    Cancelation
    
    '''<remarks/>
    Refund
    
    '''<remarks/>
    Copy
    
    '''<remarks/>
    NewCard
    
    '''<remarks/>
    User
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub BookOrdersCompletedEventHandler(ByVal sender As Object, ByVal e As BookOrdersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum CalculationCodeEnum
    
    '''<remarks/>
    TODAY_SEASON_PRICE
    
    '''<remarks/>
    MAXIMUM_SEASON_PRICE
    
    '''<remarks/>
    MINIMUM_SEASON_PRICE
    
    '''<remarks/>
    MAIN_FRACTION_SEASON_PRICE
    
    '''<remarks/>
    ALIQUOTE_PRICE
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum CalculationModeEnum
    
    '''<remarks/>
    PRE_SALES
    
    '''<remarks/>
    POST_PAYMENT
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub CancelItemsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelItemsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub CancelTicketItemsCompletedEventHandler(ByVal sender As Object, ByVal e As CancelTicketItemsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub CheckOnlineStatusCompletedEventHandler(ByVal sender As Object, ByVal e As CheckOnlineStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub CheckOrderConsumptionStatusCompletedEventHandler(ByVal sender As Object, ByVal e As CheckOrderConsumptionStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum CountryCodeEnum
    
    '''<remarks/>
    AD
    
    '''<remarks/>
    AE
    
    '''<remarks/>
    AF
    
    '''<remarks/>
    AG
    
    '''<remarks/>
    AI
    
    '''<remarks/>
    AL
    
    '''<remarks/>
    AM
    
    '''<remarks/>
    AN
    
    '''<remarks/>
    AO
    
    '''<remarks/>
    AQ
    
    '''<remarks/>
    AR
    
    '''<remarks/>
    [AS]
    
    '''<remarks/>
    AT
    
    '''<remarks/>
    AU
    
    '''<remarks/>
    AW
    
    '''<remarks/>
    AX
    
    '''<remarks/>
    AZ
    
    '''<remarks/>
    BA
    
    '''<remarks/>
    BB
    
    '''<remarks/>
    BD
    
    '''<remarks/>
    BE
    
    '''<remarks/>
    BF
    
    '''<remarks/>
    BG
    
    '''<remarks/>
    BH
    
    '''<remarks/>
    BI
    
    '''<remarks/>
    BJ
    
    '''<remarks/>
    BM
    
    '''<remarks/>
    BN
    
    '''<remarks/>
    BO
    
    '''<remarks/>
    BR
    
    '''<remarks/>
    BS
    
    '''<remarks/>
    BT
    
    '''<remarks/>
    BV
    
    '''<remarks/>
    BW
    
    '''<remarks/>
    BY
    
    '''<remarks/>
    BZ
    
    '''<remarks/>
    CA
    
    '''<remarks/>
    CC
    
    '''<remarks/>
    CD
    
    '''<remarks/>
    CF
    
    '''<remarks/>
    CG
    
    '''<remarks/>
    CH
    
    '''<remarks/>
    CI
    
    '''<remarks/>
    CK
    
    '''<remarks/>
    CL
    
    '''<remarks/>
    CM
    
    '''<remarks/>
    CN
    
    '''<remarks/>
    CO
    
    '''<remarks/>
    CR
    
    '''<remarks/>
    CU
    
    '''<remarks/>
    CV
    
    '''<remarks/>
    CX
    
    '''<remarks/>
    CY
    
    '''<remarks/>
    CZ
    
    '''<remarks/>
    DE
    
    '''<remarks/>
    DJ
    
    '''<remarks/>
    DK
    
    '''<remarks/>
    DM
    
    '''<remarks/>
    [DO]
    
    '''<remarks/>
    DZ
    
    '''<remarks/>
    EC
    
    '''<remarks/>
    EE
    
    '''<remarks/>
    EG
    
    '''<remarks/>
    EH
    
    '''<remarks/>
    ER
    
    '''<remarks/>
    ES
    
    '''<remarks/>
    ET
    
    '''<remarks/>
    FI
    
    '''<remarks/>
    FJ
    
    '''<remarks/>
    FK
    
    '''<remarks/>
    FM
    
    '''<remarks/>
    FO
    
    '''<remarks/>
    FR
    
    '''<remarks/>
    GA
    
    '''<remarks/>
    GB
    
    '''<remarks/>
    GD
    
    '''<remarks/>
    GE
    
    '''<remarks/>
    GF
    
    '''<remarks/>
    GH
    
    '''<remarks/>
    GI
    
    '''<remarks/>
    GL
    
    '''<remarks/>
    GM
    
    '''<remarks/>
    GN
    
    '''<remarks/>
    GP
    
    '''<remarks/>
    GQ
    
    '''<remarks/>
    GR
    
    '''<remarks/>
    GS
    
    '''<remarks/>
    GT
    
    '''<remarks/>
    GU
    
    '''<remarks/>
    GW
    
    '''<remarks/>
    GY
    
    '''<remarks/>
    HK
    
    '''<remarks/>
    HM
    
    '''<remarks/>
    HN
    
    '''<remarks/>
    HR
    
    '''<remarks/>
    HT
    
    '''<remarks/>
    HU
    
    '''<remarks/>
    ID
    
    '''<remarks/>
    IE
    
    '''<remarks/>
    IL
    
    '''<remarks/>
    [IN]
    
    '''<remarks/>
    IO
    
    '''<remarks/>
    IQ
    
    '''<remarks/>
    IR
    
    '''<remarks/>
    [IS]
    
    '''<remarks/>
    IT
    
    '''<remarks/>
    JM
    
    '''<remarks/>
    JO
    
    '''<remarks/>
    JP
    
    '''<remarks/>
    KE
    
    '''<remarks/>
    KG
    
    '''<remarks/>
    KH
    
    '''<remarks/>
    KI
    
    '''<remarks/>
    KM
    
    '''<remarks/>
    KN
    
    '''<remarks/>
    KP
    
    '''<remarks/>
    KR
    
    '''<remarks/>
    KW
    
    '''<remarks/>
    KY
    
    '''<remarks/>
    KZ
    
    '''<remarks/>
    LA
    
    '''<remarks/>
    LB
    
    '''<remarks/>
    LC
    
    '''<remarks/>
    LI
    
    '''<remarks/>
    LK
    
    '''<remarks/>
    LR
    
    '''<remarks/>
    LS
    
    '''<remarks/>
    LT
    
    '''<remarks/>
    LU
    
    '''<remarks/>
    LV
    
    '''<remarks/>
    LY
    
    '''<remarks/>
    MA
    
    '''<remarks/>
    MC
    
    '''<remarks/>
    MD
    
    '''<remarks/>
    [ME]
    
    '''<remarks/>
    MG
    
    '''<remarks/>
    MH
    
    '''<remarks/>
    MK
    
    '''<remarks/>
    ML
    
    '''<remarks/>
    MM
    
    '''<remarks/>
    MN
    
    '''<remarks/>
    MO
    
    '''<remarks/>
    MP
    
    '''<remarks/>
    MQ
    
    '''<remarks/>
    MR
    
    '''<remarks/>
    MS
    
    '''<remarks/>
    MT
    
    '''<remarks/>
    MU
    
    '''<remarks/>
    MV
    
    '''<remarks/>
    MW
    
    '''<remarks/>
    MX
    
    '''<remarks/>
    MY
    
    '''<remarks/>
    MZ
    
    '''<remarks/>
    NA
    
    '''<remarks/>
    NC
    
    '''<remarks/>
    NE
    
    '''<remarks/>
    NF
    
    '''<remarks/>
    NG
    
    '''<remarks/>
    NI
    
    '''<remarks/>
    NL
    
    '''<remarks/>
    NO
    
    '''<remarks/>
    NP
    
    '''<remarks/>
    NR
    
    '''<remarks/>
    NU
    
    '''<remarks/>
    NZ
    
    '''<remarks/>
    OM
    
    '''<remarks/>
    PA
    
    '''<remarks/>
    PE
    
    '''<remarks/>
    PF
    
    '''<remarks/>
    PG
    
    '''<remarks/>
    PH
    
    '''<remarks/>
    PK
    
    '''<remarks/>
    PL
    
    '''<remarks/>
    PM
    
    '''<remarks/>
    PN
    
    '''<remarks/>
    PR
    
    '''<remarks/>
    PS
    
    '''<remarks/>
    PT
    
    '''<remarks/>
    PW
    
    '''<remarks/>
    PY
    
    '''<remarks/>
    QA
    
    '''<remarks/>
    RE
    
    '''<remarks/>
    RO
    
    '''<remarks/>
    RS
    
    '''<remarks/>
    RU
    
    '''<remarks/>
    RW
    
    '''<remarks/>
    SA
    
    '''<remarks/>
    SB
    
    '''<remarks/>
    SC
    
    '''<remarks/>
    SD
    
    '''<remarks/>
    SE
    
    '''<remarks/>
    SG
    
    '''<remarks/>
    SH
    
    '''<remarks/>
    SI
    
    '''<remarks/>
    SJ
    
    '''<remarks/>
    SK
    
    '''<remarks/>
    SL
    
    '''<remarks/>
    SM
    
    '''<remarks/>
    SN
    
    '''<remarks/>
    SO
    
    '''<remarks/>
    SR
    
    '''<remarks/>
    ST
    
    '''<remarks/>
    SV
    
    '''<remarks/>
    SY
    
    '''<remarks/>
    SZ
    
    '''<remarks/>
    TC
    
    '''<remarks/>
    TD
    
    '''<remarks/>
    TF
    
    '''<remarks/>
    TG
    
    '''<remarks/>
    TH
    
    '''<remarks/>
    TJ
    
    '''<remarks/>
    TK
    
    '''<remarks/>
    TL
    
    '''<remarks/>
    TM
    
    '''<remarks/>
    TN
    
    '''<remarks/>
    [TO]
    
    '''<remarks/>
    TR
    
    '''<remarks/>
    TT
    
    '''<remarks/>
    TV
    
    '''<remarks/>
    TW
    
    '''<remarks/>
    TZ
    
    '''<remarks/>
    UA
    
    '''<remarks/>
    UG
    
    '''<remarks/>
    UM
    
    '''<remarks/>
    US
    
    '''<remarks/>
    UY
    
    '''<remarks/>
    UZ
    
    '''<remarks/>
    VA
    
    '''<remarks/>
    VC
    
    '''<remarks/>
    VE
    
    '''<remarks/>
    VG
    
    '''<remarks/>
    VI
    
    '''<remarks/>
    VN
    
    '''<remarks/>
    VU
    
    '''<remarks/>
    WF
    
    '''<remarks/>
    WS
    
    '''<remarks/>
    YE
    
    '''<remarks/>
    YT
    
    '''<remarks/>
    ZA
    
    '''<remarks/>
    ZM
    
    '''<remarks/>
    ZW
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum CurrencyCodeEnum
    
    '''<remarks/>
    ADP
    
    '''<remarks/>
    AED
    
    '''<remarks/>
    AFA
    
    '''<remarks/>
    AFN
    
    '''<remarks/>
    ALL
    
    '''<remarks/>
    AMD
    
    '''<remarks/>
    ANG
    
    '''<remarks/>
    AOA
    
    '''<remarks/>
    AOK
    
    '''<remarks/>
    ARA
    
    '''<remarks/>
    ARS
    
    '''<remarks/>
    ATS
    
    '''<remarks/>
    AUD
    
    '''<remarks/>
    AWG
    
    '''<remarks/>
    AZM
    
    '''<remarks/>
    AZN
    
    '''<remarks/>
    BAD
    
    '''<remarks/>
    BAM
    
    '''<remarks/>
    BBD
    
    '''<remarks/>
    BDT
    
    '''<remarks/>
    BEF
    
    '''<remarks/>
    BGL
    
    '''<remarks/>
    BGN
    
    '''<remarks/>
    BHD
    
    '''<remarks/>
    BIF
    
    '''<remarks/>
    BMD
    
    '''<remarks/>
    BND
    
    '''<remarks/>
    BOB
    
    '''<remarks/>
    BRL
    
    '''<remarks/>
    BRR
    
    '''<remarks/>
    BSD
    
    '''<remarks/>
    BWP
    
    '''<remarks/>
    BYR
    
    '''<remarks/>
    BZD
    
    '''<remarks/>
    CAD
    
    '''<remarks/>
    CDF
    
    '''<remarks/>
    CDP
    
    '''<remarks/>
    CHF
    
    '''<remarks/>
    CLP
    
    '''<remarks/>
    CNY
    
    '''<remarks/>
    COP
    
    '''<remarks/>
    CRC
    
    '''<remarks/>
    CUP
    
    '''<remarks/>
    CVE
    
    '''<remarks/>
    CYP
    
    '''<remarks/>
    CZK
    
    '''<remarks/>
    DEM
    
    '''<remarks/>
    DJF
    
    '''<remarks/>
    DKK
    
    '''<remarks/>
    DOP
    
    '''<remarks/>
    DRP
    
    '''<remarks/>
    DZD
    
    '''<remarks/>
    ECS
    
    '''<remarks/>
    ECU
    
    '''<remarks/>
    EEK
    
    '''<remarks/>
    EGP
    
    '''<remarks/>
    ERN
    
    '''<remarks/>
    ESP
    
    '''<remarks/>
    ETB
    
    '''<remarks/>
    EUR
    
    '''<remarks/>
    FIM
    
    '''<remarks/>
    FJD
    
    '''<remarks/>
    FKP
    
    '''<remarks/>
    FRF
    
    '''<remarks/>
    GBP
    
    '''<remarks/>
    GEK
    
    '''<remarks/>
    GEL
    
    '''<remarks/>
    GHC
    
    '''<remarks/>
    GHS
    
    '''<remarks/>
    GIP
    
    '''<remarks/>
    GMD
    
    '''<remarks/>
    GNF
    
    '''<remarks/>
    GRD
    
    '''<remarks/>
    GTQ
    
    '''<remarks/>
    GWP
    
    '''<remarks/>
    GYD
    
    '''<remarks/>
    HKD
    
    '''<remarks/>
    HNL
    
    '''<remarks/>
    HRD
    
    '''<remarks/>
    HRK
    
    '''<remarks/>
    HTG
    
    '''<remarks/>
    HUF
    
    '''<remarks/>
    IDR
    
    '''<remarks/>
    IEP
    
    '''<remarks/>
    ILS
    
    '''<remarks/>
    INR
    
    '''<remarks/>
    IQD
    
    '''<remarks/>
    IRR
    
    '''<remarks/>
    ISK
    
    '''<remarks/>
    ITL
    
    '''<remarks/>
    JMD
    
    '''<remarks/>
    JOD
    
    '''<remarks/>
    JPY
    
    '''<remarks/>
    KES
    
    '''<remarks/>
    KGS
    
    '''<remarks/>
    KHR
    
    '''<remarks/>
    KIS
    
    '''<remarks/>
    KMF
    
    '''<remarks/>
    KPW
    
    '''<remarks/>
    KRW
    
    '''<remarks/>
    KWD
    
    '''<remarks/>
    KYD
    
    '''<remarks/>
    KZT
    
    '''<remarks/>
    LAK
    
    '''<remarks/>
    LBP
    
    '''<remarks/>
    LKR
    
    '''<remarks/>
    LRD
    
    '''<remarks/>
    LSL
    
    '''<remarks/>
    LTL
    
    '''<remarks/>
    LUF
    
    '''<remarks/>
    LVL
    
    '''<remarks/>
    LYD
    
    '''<remarks/>
    MAD
    
    '''<remarks/>
    MDL
    
    '''<remarks/>
    MGA
    
    '''<remarks/>
    MGF
    
    '''<remarks/>
    MKD
    
    '''<remarks/>
    MMK
    
    '''<remarks/>
    MNC
    
    '''<remarks/>
    MNT
    
    '''<remarks/>
    MOP
    
    '''<remarks/>
    MRO
    
    '''<remarks/>
    MTL
    
    '''<remarks/>
    MUR
    
    '''<remarks/>
    MVR
    
    '''<remarks/>
    MWK
    
    '''<remarks/>
    MXN
    
    '''<remarks/>
    MXP
    
    '''<remarks/>
    MYR
    
    '''<remarks/>
    MZM
    
    '''<remarks/>
    MZN
    
    '''<remarks/>
    NGN
    
    '''<remarks/>
    NIC
    
    '''<remarks/>
    NIO
    
    '''<remarks/>
    NIS
    
    '''<remarks/>
    NLG
    
    '''<remarks/>
    NOK
    
    '''<remarks/>
    NPR
    
    '''<remarks/>
    NZD
    
    '''<remarks/>
    OMR
    
    '''<remarks/>
    PAB
    
    '''<remarks/>
    PEI
    
    '''<remarks/>
    PEN
    
    '''<remarks/>
    PES
    
    '''<remarks/>
    PGK
    
    '''<remarks/>
    PHP
    
    '''<remarks/>
    PKR
    
    '''<remarks/>
    PLN
    
    '''<remarks/>
    PLZ
    
    '''<remarks/>
    PTE
    
    '''<remarks/>
    PYG
    
    '''<remarks/>
    QAR
    
    '''<remarks/>
    RMB
    
    '''<remarks/>
    ROL
    
    '''<remarks/>
    RON
    
    '''<remarks/>
    RSD
    
    '''<remarks/>
    RUB
    
    '''<remarks/>
    RUR
    
    '''<remarks/>
    RWF
    
    '''<remarks/>
    SAR
    
    '''<remarks/>
    SBD
    
    '''<remarks/>
    SCR
    
    '''<remarks/>
    SDG
    
    '''<remarks/>
    SDP
    
    '''<remarks/>
    SEK
    
    '''<remarks/>
    SGD
    
    '''<remarks/>
    SHP
    
    '''<remarks/>
    SIT
    
    '''<remarks/>
    SKK
    
    '''<remarks/>
    SLL
    
    '''<remarks/>
    SOS
    
    '''<remarks/>
    SRD
    
    '''<remarks/>
    SRG
    
    '''<remarks/>
    STD
    
    '''<remarks/>
    SUR
    
    '''<remarks/>
    SVC
    
    '''<remarks/>
    SYP
    
    '''<remarks/>
    SZL
    
    '''<remarks/>
    THB
    
    '''<remarks/>
    TJR
    
    '''<remarks/>
    TJS
    
    '''<remarks/>
    TMM
    
    '''<remarks/>
    TMT
    
    '''<remarks/>
    TND
    
    '''<remarks/>
    TOP
    
    '''<remarks/>
    TPE
    
    '''<remarks/>
    TRL
    
    '''<remarks/>
    [TRY]
    
    '''<remarks/>
    TTD
    
    '''<remarks/>
    TWD
    
    '''<remarks/>
    TZS
    
    '''<remarks/>
    UAH
    
    '''<remarks/>
    UGS
    
    '''<remarks/>
    UGX
    
    '''<remarks/>
    USD
    
    '''<remarks/>
    UYP
    
    '''<remarks/>
    UYU
    
    '''<remarks/>
    UZS
    
    '''<remarks/>
    VEB
    
    '''<remarks/>
    VEF
    
    '''<remarks/>
    VND
    
    '''<remarks/>
    VUV
    
    '''<remarks/>
    WST
    
    '''<remarks/>
    XAF
    
    '''<remarks/>
    XCD
    
    '''<remarks/>
    XOF
    
    '''<remarks/>
    XPF
    
    '''<remarks/>
    YER
    
    '''<remarks/>
    ZAR
    
    '''<remarks/>
    ZMK
    
    '''<remarks/>
    ZRZ
    
    '''<remarks/>
    ZWD
    
    '''<remarks/>
    ZWL
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum DayOfWeekEnum
    
    '''<remarks/>
    Monday
    
    '''<remarks/>
    Tuesday
    
    '''<remarks/>
    Wednesday
    
    '''<remarks/>
    Thursday
    
    '''<remarks/>
    Friday
    
    '''<remarks/>
    Saturday
    
    '''<remarks/>
    Sunday
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Enum DeliveryModeEnum
    
    '''<remarks/>
    PickUp
    
    '''<remarks/>
    Mail
    
    '''<remarks/>
    EMail
    
    '''<remarks/>
    PrintAtHome
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum FontStyleEnum
    
    '''<remarks/>
    Regular
    
    '''<remarks/>
    Bold
    
    '''<remarks/>
    Italic
    
    '''<remarks/>
    Underline
    
    '''<remarks/>
    Strikeout
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetContractorDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetContractorDataCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetPermissionCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetProductCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCatalogCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum GraphicsUnitEnum
    
    '''<remarks/>
    World
    
    '''<remarks/>
    Display
    
    '''<remarks/>
    Pixel
    
    '''<remarks/>
    Point
    
    '''<remarks/>
    Inch
    
    '''<remarks/>
    Document
    
    '''<remarks/>
    Millimeter
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum ImageTypeEnum
    
    '''<remarks/>
    Jpeg
    
    '''<remarks/>
    Png
    
    '''<remarks/>
    Gif
    
    '''<remarks/>
    Bmp
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum LanguageCodeEnum
    
    '''<remarks/>
    aa
    
    '''<remarks/>
    ab
    
    '''<remarks/>
    af
    
    '''<remarks/>
    af_ZA
    
    '''<remarks/>
    am
    
    '''<remarks/>
    ar
    
    '''<remarks/>
    ar_AE
    
    '''<remarks/>
    ar_BH
    
    '''<remarks/>
    ar_DZ
    
    '''<remarks/>
    ar_EG
    
    '''<remarks/>
    ar_IQ
    
    '''<remarks/>
    ar_JO
    
    '''<remarks/>
    ar_KW
    
    '''<remarks/>
    ar_LB
    
    '''<remarks/>
    ar_LY
    
    '''<remarks/>
    ar_MA
    
    '''<remarks/>
    ar_OM
    
    '''<remarks/>
    ar_QA
    
    '''<remarks/>
    ar_SA
    
    '''<remarks/>
    ar_SD
    
    '''<remarks/>
    ar_SY
    
    '''<remarks/>
    ar_TN
    
    '''<remarks/>
    ar_YE
    
    '''<remarks/>
    [as]
    
    '''<remarks/>
    ay
    
    '''<remarks/>
    az
    
    '''<remarks/>
    az_AZ_Cyrl
    
    '''<remarks/>
    az_AZ_Latn
    
    '''<remarks/>
    ba
    
    '''<remarks/>
    be
    
    '''<remarks/>
    be_BY
    
    '''<remarks/>
    bg
    
    '''<remarks/>
    bg_BG
    
    '''<remarks/>
    bh
    
    '''<remarks/>
    bi
    
    '''<remarks/>
    bn
    
    '''<remarks/>
    bo
    
    '''<remarks/>
    br
    
    '''<remarks/>
    ca
    
    '''<remarks/>
    ca_ES
    
    '''<remarks/>
    co
    
    '''<remarks/>
    cs
    
    '''<remarks/>
    cs_CZ
    
    '''<remarks/>
    cy
    
    '''<remarks/>
    da
    
    '''<remarks/>
    da_DK
    
    '''<remarks/>
    de
    
    '''<remarks/>
    de_AT
    
    '''<remarks/>
    de_CH
    
    '''<remarks/>
    de_DE
    
    '''<remarks/>
    de_LI
    
    '''<remarks/>
    de_LU
    
    '''<remarks/>
    dz
    
    '''<remarks/>
    el
    
    '''<remarks/>
    el_CY
    
    '''<remarks/>
    el_GR
    
    '''<remarks/>
    en
    
    '''<remarks/>
    en_AU
    
    '''<remarks/>
    en_BZ
    
    '''<remarks/>
    en_CA
    
    '''<remarks/>
    en_CB
    
    '''<remarks/>
    en_GB
    
    '''<remarks/>
    en_IE
    
    '''<remarks/>
    en_IN
    
    '''<remarks/>
    en_JM
    
    '''<remarks/>
    en_MT
    
    '''<remarks/>
    en_NZ
    
    '''<remarks/>
    en_PH
    
    '''<remarks/>
    en_SG
    
    '''<remarks/>
    en_TT
    
    '''<remarks/>
    en_US
    
    '''<remarks/>
    en_ZA
    
    '''<remarks/>
    en_ZW
    
    '''<remarks/>
    eo
    
    '''<remarks/>
    es
    
    '''<remarks/>
    es_AR
    
    '''<remarks/>
    es_BO
    
    '''<remarks/>
    es_CL
    
    '''<remarks/>
    es_CO
    
    '''<remarks/>
    es_CR
    
    '''<remarks/>
    es_DO
    
    '''<remarks/>
    es_EC
    
    '''<remarks/>
    es_ES
    
    '''<remarks/>
    es_GT
    
    '''<remarks/>
    es_HN
    
    '''<remarks/>
    es_MX
    
    '''<remarks/>
    es_NI
    
    '''<remarks/>
    es_PA
    
    '''<remarks/>
    es_PE
    
    '''<remarks/>
    es_PR
    
    '''<remarks/>
    es_PY
    
    '''<remarks/>
    es_SV
    
    '''<remarks/>
    es_US
    
    '''<remarks/>
    es_UY
    
    '''<remarks/>
    es_VE
    
    '''<remarks/>
    et
    
    '''<remarks/>
    et_EE
    
    '''<remarks/>
    eu
    
    '''<remarks/>
    eu_ES
    
    '''<remarks/>
    fa
    
    '''<remarks/>
    fa_IR
    
    '''<remarks/>
    fi
    
    '''<remarks/>
    fi_FI
    
    '''<remarks/>
    fj
    
    '''<remarks/>
    fo
    
    '''<remarks/>
    fo_FO
    
    '''<remarks/>
    fr
    
    '''<remarks/>
    fr_BE
    
    '''<remarks/>
    fr_CA
    
    '''<remarks/>
    fr_CH
    
    '''<remarks/>
    fr_FR
    
    '''<remarks/>
    fr_LU
    
    '''<remarks/>
    fr_MC
    
    '''<remarks/>
    fy
    
    '''<remarks/>
    ga
    
    '''<remarks/>
    ga_IE
    
    '''<remarks/>
    gd
    
    '''<remarks/>
    gl
    
    '''<remarks/>
    gl_ES
    
    '''<remarks/>
    gn
    
    '''<remarks/>
    gu
    
    '''<remarks/>
    gu_IN
    
    '''<remarks/>
    ha
    
    '''<remarks/>
    he
    
    '''<remarks/>
    he_IL
    
    '''<remarks/>
    hi
    
    '''<remarks/>
    hi_IN
    
    '''<remarks/>
    hr
    
    '''<remarks/>
    hr_HR
    
    '''<remarks/>
    hu
    
    '''<remarks/>
    hu_HU
    
    '''<remarks/>
    hy
    
    '''<remarks/>
    hy_AM
    
    '''<remarks/>
    ia
    
    '''<remarks/>
    id
    
    '''<remarks/>
    id_ID
    
    '''<remarks/>
    ie
    
    '''<remarks/>
    ik
    
    '''<remarks/>
    [in]
    
    '''<remarks/>
    in_ID
    
    '''<remarks/>
    [is]
    
    '''<remarks/>
    is_IS
    
    '''<remarks/>
    it
    
    '''<remarks/>
    it_CH
    
    '''<remarks/>
    it_IT
    
    '''<remarks/>
    iw
    
    '''<remarks/>
    iw_IL
    
    '''<remarks/>
    ja
    
    '''<remarks/>
    ja_JP
    
    '''<remarks/>
    ji
    
    '''<remarks/>
    jw
    
    '''<remarks/>
    ka
    
    '''<remarks/>
    ka_GE
    
    '''<remarks/>
    kk
    
    '''<remarks/>
    kk_KZ
    
    '''<remarks/>
    kl
    
    '''<remarks/>
    km
    
    '''<remarks/>
    kn
    
    '''<remarks/>
    kn_IN
    
    '''<remarks/>
    ko
    
    '''<remarks/>
    ko_KR
    
    '''<remarks/>
    ks
    
    '''<remarks/>
    ku
    
    '''<remarks/>
    ky
    
    '''<remarks/>
    ky_KG
    
    '''<remarks/>
    la
    
    '''<remarks/>
    ln
    
    '''<remarks/>
    lo
    
    '''<remarks/>
    lt
    
    '''<remarks/>
    lt_LT
    
    '''<remarks/>
    lv
    
    '''<remarks/>
    lv_LV
    
    '''<remarks/>
    mg
    
    '''<remarks/>
    mi
    
    '''<remarks/>
    mk
    
    '''<remarks/>
    mk_MK
    
    '''<remarks/>
    ml
    
    '''<remarks/>
    mn
    
    '''<remarks/>
    mn_MN
    
    '''<remarks/>
    mo
    
    '''<remarks/>
    mr
    
    '''<remarks/>
    mr_IN
    
    '''<remarks/>
    ms
    
    '''<remarks/>
    ms_BN
    
    '''<remarks/>
    ms_MY
    
    '''<remarks/>
    mt
    
    '''<remarks/>
    mt_MT
    
    '''<remarks/>
    my
    
    '''<remarks/>
    na
    
    '''<remarks/>
    ne
    
    '''<remarks/>
    nl
    
    '''<remarks/>
    nl_BE
    
    '''<remarks/>
    nl_NL
    
    '''<remarks/>
    no
    
    '''<remarks/>
    no_NO
    
    '''<remarks/>
    oc
    
    '''<remarks/>
    om
    
    '''<remarks/>
    [or]
    
    '''<remarks/>
    pa
    
    '''<remarks/>
    pa_IN
    
    '''<remarks/>
    pl
    
    '''<remarks/>
    pl_PL
    
    '''<remarks/>
    ps
    
    '''<remarks/>
    pt
    
    '''<remarks/>
    pt_BR
    
    '''<remarks/>
    pt_PT
    
    '''<remarks/>
    qu
    
    '''<remarks/>
    rm
    
    '''<remarks/>
    rn
    
    '''<remarks/>
    ro
    
    '''<remarks/>
    ro_RO
    
    '''<remarks/>
    ru
    
    '''<remarks/>
    ru_RU
    
    '''<remarks/>
    rw
    
    '''<remarks/>
    sa
    
    '''<remarks/>
    sa_IN
    
    '''<remarks/>
    sd
    
    '''<remarks/>
    sg
    
    '''<remarks/>
    sh
    
    '''<remarks/>
    si
    
    '''<remarks/>
    sk
    
    '''<remarks/>
    sk_SK
    
    '''<remarks/>
    sl
    
    '''<remarks/>
    sl_SI
    
    '''<remarks/>
    sm
    
    '''<remarks/>
    sn
    
    '''<remarks/>
    so
    
    '''<remarks/>
    sq
    
    '''<remarks/>
    sq_AL
    
    '''<remarks/>
    sr
    
    '''<remarks/>
    sr_BA
    
    '''<remarks/>
    sr_CS
    
    '''<remarks/>
    sr_ME
    
    '''<remarks/>
    sr_RS
    
    '''<remarks/>
    sr_SP_Cyrl
    
    '''<remarks/>
    sr_SP_Latn
    
    '''<remarks/>
    ss
    
    '''<remarks/>
    st
    
    '''<remarks/>
    su
    
    '''<remarks/>
    sv
    
    '''<remarks/>
    sv_FI
    
    '''<remarks/>
    sv_SE
    
    '''<remarks/>
    sw
    
    '''<remarks/>
    sw_KE
    
    '''<remarks/>
    ta
    
    '''<remarks/>
    ta_IN
    
    '''<remarks/>
    te
    
    '''<remarks/>
    te_IN
    
    '''<remarks/>
    tg
    
    '''<remarks/>
    th
    
    '''<remarks/>
    th_TH
    
    '''<remarks/>
    ti
    
    '''<remarks/>
    tk
    
    '''<remarks/>
    tl
    
    '''<remarks/>
    tn
    
    '''<remarks/>
    [to]
    
    '''<remarks/>
    tr
    
    '''<remarks/>
    tr_TR
    
    '''<remarks/>
    ts
    
    '''<remarks/>
    tt
    
    '''<remarks/>
    tt_RU
    
    '''<remarks/>
    tw
    
    '''<remarks/>
    uk
    
    '''<remarks/>
    uk_UA
    
    '''<remarks/>
    ur
    
    '''<remarks/>
    ur_PK
    
    '''<remarks/>
    uz
    
    '''<remarks/>
    uz_UZ_Cyrl
    
    '''<remarks/>
    uz_UZ_Latn
    
    '''<remarks/>
    vi
    
    '''<remarks/>
    vi_VN
    
    '''<remarks/>
    vo
    
    '''<remarks/>
    wo
    
    '''<remarks/>
    xh
    
    '''<remarks/>
    yo
    
    '''<remarks/>
    zh
    
    '''<remarks/>
    zh_CHS
    
    '''<remarks/>
    zh_CHT
    
    '''<remarks/>
    zh_CN
    
    '''<remarks/>
    zh_HK
    
    '''<remarks/>
    zh_MO
    
    '''<remarks/>
    zh_SG
    
    '''<remarks/>
    zh_TW
    
    '''<remarks/>
    zu
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum NoOptionalMandatoryEnum
    
    '''<remarks/>
    no
    
    '''<remarks/>
    [optional]
    
    '''<remarks/>
    mandatory
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Enum OrderTypeCode
    
    '''<remarks/>
    Sale
    
    '''<remarks/>
    Reservation
    
    '''<remarks/>
    Cancelation
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum PriceTypeEnum
    
    '''<remarks/>
    Sales
    
    '''<remarks/>
    Purchase
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum PrintMaskUsageEnum
    
    '''<remarks/>
    Front
    
    '''<remarks/>
    Back
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum ProductNatureEnum
    
    '''<remarks/>
    Ticket
    
    '''<remarks/>
    Package
    
    '''<remarks/>
    Merchandize
    
    '''<remarks/>
    Validation
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Enum RoundingRuleCodeEnum
    
    '''<remarks/>
    NONE
    
    '''<remarks/>
    ROUND_LOWER_PRECISION
    
    '''<remarks/>
    ROUND_HIGHER_PRECISION
    
    '''<remarks/>
    ROUND_NEAREST_PRECISION_UP
    
    '''<remarks/>
    ROUND_NEAREST_PRECISION_DOWN
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum StringAlignmentEnum
    
    '''<remarks/>
    Near
    
    '''<remarks/>
    Center
    
    '''<remarks/>
    Far
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum StringFormatFlagEnum
    
    '''<remarks/>
    DirectionRightToLeft
    
    '''<remarks/>
    DirectionVertical
    
    '''<remarks/>
    FitBlackBox
    
    '''<remarks/>
    DisplayFormatControl
    
    '''<remarks/>
    NoFontFallback
    
    '''<remarks/>
    MeasureTrailingSpaces
    
    '''<remarks/>
    NoWrap
    
    '''<remarks/>
    LineLimit
    
    '''<remarks/>
    NoClip
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum TextPlaceHolderEnum
    
    '''<remarks/>
    ProductName
    
    '''<remarks/>
    ConsumerCategory
    
    '''<remarks/>
    PriceCategory
    
    '''<remarks/>
    Price
    
    '''<remarks/>
    ValidFrom
    
    '''<remarks/>
    ValidTo
    
    '''<remarks/>
    SerialNumber
    
    '''<remarks/>
    ContactName
    
    '''<remarks/>
    BirthDate
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum TextPrintItemConditionEnum
    
    '''<remarks/>
    Always
    
    '''<remarks/>
    IfNotEmpty
    
    '''<remarks/>
    IfEmpty
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum TicketEraseModeEnum
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Full
    
    '''<remarks/>
    [Partial]
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum TicketMediaTypeEnum
    
    '''<remarks/>
    Paper
    
    '''<remarks/>
    KeyCard
    
    '''<remarks/>
    Card
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub UnblockIdentificationsCompletedEventHandler(ByVal sender As Object, ByVal e As UnblockIdentificationsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub UnblockPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As UnblockPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub UpdatePermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/permission")>  _
Public Enum UsageEnum
    
    '''<remarks/>
    Sale
    
    '''<remarks/>
    Cancelation
    
    '''<remarks/>
    Entry
    
    '''<remarks/>
    [Exit]
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>  _
Public Enum ValidationTypeEnum
    
    '''<remarks/>
    Barcode
    
    '''<remarks/>
    Chip
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Enum ValueUnitEnum
    
    '''<remarks/>
    Day
    
    '''<remarks/>
    Hour
    
    '''<remarks/>
    Minute
    
    '''<remarks/>
    Point
    
    '''<remarks/>
    Ride
    
    '''<remarks/>
    Money
End Enum
