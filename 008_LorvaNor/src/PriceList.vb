' Models a price list and its entries for XML exchange. PriceList holds an id, localized names, an
' optional validity window and a flat run of PriceListItem elements. Each item carries its price
' values and a priority, and links by id to an additional product or a package item. Optional
' value-type members follow the Specified-flag convention: the validity dates and an item's
' Quantity appear in the XML only when their flag is True, while Priority, IsTemplate and Type are
' always written.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' TimePeriodId, AdditionalProductItemOfId and PackageItemOfId are plain strings. This class does
''' not check that they refer to anything, or that only one of the two item links is filled.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PriceListItem

    Private timePeriodIdField As String
    Private quantityField As ULong
    ''' <summary>
    ''' Lets a quantity of 0 be told apart from no quantity at all. With the flag False, the
    ''' Quantity element is omitted whatever the field holds.
    ''' </summary>
    Private quantityFieldSpecified As Boolean
    Private valueField As Value
    ''' <summary>
    ''' Priority has no Specified flag, so it is always serialized. It reads back as 0 when the
    ''' element is absent from the XML.
    ''' </summary>
    Private priorityField As ULong
    Private attributesField As Attribute()
    Private additionalProductItemOfIdField As String
    Private packageItemOfIdField As String
    ''' <summary>
    ''' Always written, as false by default, because a Boolean without a Specified companion cannot
    ''' be left out.
    ''' </summary>
    Private isTemplateField As Boolean
    ''' <summary>
    ''' The reference-typed price fields UnitPrice, ValueUntil and IntervalStep are each omitted
    ''' from the XML while they are Nothing.
    ''' </summary>
    Private unitPriceField As Money
    Private valueUntilField As Value
    Private intervalStepField As Value

    Public Property TimePeriodId() As String
        Get
            Return Me.timePeriodIdField
        End Get
        Set
            Me.timePeriodIdField = value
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

    <XmlIgnore()>
    Public Property QuantitySpecified() As Boolean
        Get
            Return Me.quantityFieldSpecified
        End Get
        Set
            Me.quantityFieldSpecified = value
        End Set
    End Property

    Public Property Value() As Value
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property

    Public Property Priority() As ULong
        Get
            Return Me.priorityField
        End Get
        Set
            Me.priorityField = value
        End Set
    End Property

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Attributes() As Attribute()
        Get
            Return Me.attributesField
        End Get
        Set
            Me.attributesField = value
        End Set
    End Property

    Public Property AdditionalProductItemOfId() As String
        Get
            Return Me.additionalProductItemOfIdField
        End Get
        Set
            Me.additionalProductItemOfIdField = value
        End Set
    End Property

    Public Property PackageItemOfId() As String
        Get
            Return Me.packageItemOfIdField
        End Get
        Set
            Me.packageItemOfIdField = value
        End Set
    End Property

    Public Property IsTemplate() As Boolean
        Get
            Return Me.isTemplateField
        End Get
        Set
            Me.isTemplateField = value
        End Set
    End Property

    Public Property UnitPrice() As Money
        Get
            Return Me.unitPriceField
        End Get
        Set
            Me.unitPriceField = value
        End Set
    End Property

    Public Property ValueUntil() As Value
        Get
            Return Me.valueUntilField
        End Get
        Set
            Me.valueUntilField = value
        End Set
    End Property

    Public Property IntervalStep() As Value
        Get
            Return Me.intervalStepField
        End Get
        Set
            Me.intervalStepField = value
        End Set
    End Property

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PriceList

    Private idField As String
    Private nameField As LocalizedText()
    ''' <summary>
    ''' Date is a value type, so the start and the end of validity each need a Specified flag.
    ''' Without it, an unset date would be written as Date's default value instead of being omitted.
    ''' With no DataType given, the time of day is serialized as well.
    ''' </summary>
    Private validityStartDateField As Date
    Private validityStartDateFieldSpecified As Boolean
    Private validityEndDateField As Date
    Private validityEndDateFieldSpecified As Boolean
    Private isTemplateField As Boolean
    Private typeField As PriceTypeEnum
    Private priceListItemField As PriceListItem()
    Private groupIdField As String

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Name() As LocalizedText()
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property

    Public Property ValidityStartDate() As Date
        Get
            Return Me.validityStartDateField
        End Get
        Set
            Me.validityStartDateField = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property ValidityStartDateSpecified() As Boolean
        Get
            Return Me.validityStartDateFieldSpecified
        End Get
        Set
            Me.validityStartDateFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Start and end are set independently, and nothing checks that the end falls after the start.
    ''' </summary>
    Public Property ValidityEndDate() As Date
        Get
            Return Me.validityEndDateField
        End Get
        Set
            Me.validityEndDateField = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property ValidityEndDateSpecified() As Boolean
        Get
            Return Me.validityEndDateFieldSpecified
        End Get
        Set
            Me.validityEndDateFieldSpecified = value
        End Set
    End Property

    Public Property IsTemplate() As Boolean
        Get
            Return Me.isTemplateField
        End Get
        Set
            Me.isTemplateField = value
        End Set
    End Property

    ''' <summary>
    ''' The brackets let the keyword Type serve as the property name. It serializes as a Type
    ''' element.
    ''' </summary>
    Public Property [Type]() As PriceTypeEnum
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement makes each entry a repeated PriceListItem element placed directly inside
    ''' PriceList, with no wrapper. An empty or Nothing array writes no such elements, and reading
    ''' collects all of them back into one array in document order.
    ''' </summary>
    <XmlElement("PriceListItem")>
    Public Property PriceListItem() As PriceListItem()
        Get
            Return Me.priceListItemField
        End Get
        Set
            Me.priceListItemField = value
        End Set
    End Property

    Public Property GroupId() As String
        Get
            Return Me.groupIdField
        End Get
        Set
            Me.groupIdField = value
        End Set
    End Property

End Class
