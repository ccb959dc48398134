' Catalog data shapes for XML exchange: an extra product attached to another item, and a key/value
' pair that selects one such extra product by consumer and price category.
' AdditionalProductItemMapItem joins a Key holding the two category ids with a Value wrapping one
' AdditionalProductItem. XmlSerializer does not handle dictionaries, so an array of these pairs
' stands in as the lookup table. The classes only hold values and run no checks, so any
' combination of ids, counts and flags is stored as given.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Holds one extra product reference with its count, usage and print mask choices. Its reference
''' fields start as Nothing, so ConsumerCategoryIds, Attributes and PrintMaskMap stay out of the XML
''' until they are assigned.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AdditionalProductItem

    Private productIdField As String
    ''' <summary>
    ''' The count is unsigned, so a negative value cannot be stored. It has no Specified companion,
    ''' so it is always written, as 0 when never set.
    ''' </summary>
    Private quantityField As ULong
    Private usageTypeField As AdditionalProductUsageEnum
    Private issueOnSameTicketField As Boolean
    Private consumerCategoryIdsField As String()
    Private attributesField As Attribute()
    Private printMaskMapField As PrintMaskMapItem()

    Public Sub New()
        MyBase.New()
        ' Sets the value a Boolean already has by default, so a new item is written with
        ' IssueOnSameTicket false unless a caller changes it.
        Me.issueOnSameTicketField = False
    End Sub

    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set
            Me.productIdField = value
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

    Public Property UsageType() As AdditionalProductUsageEnum
        Get
            Return Me.usageTypeField
        End Get
        Set
            Me.usageTypeField = value
        End Set
    End Property

    Public Property IssueOnSameTicket() As Boolean
        Get
            Return Me.issueOnSameTicketField
        End Get
        Set
            Me.issueOnSameTicketField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as a wrapper element holding one CategoryId element per string, in the common
    ''' namespace. IsNullable:=False means a Nothing entry in the array is skipped rather than
    ''' written as a nil element.
    ''' </summary>
    <XmlArrayItem("CategoryId", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property ConsumerCategoryIds() As String()
        Get
            Return Me.consumerCategoryIdsField
        End Get
        Set
            Me.consumerCategoryIdsField = value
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

    ''' <summary>
    ''' Each PrintMaskMapItem pair goes inside the PrintMaskMap wrapper in this class's catalog
    ''' namespace. The two arrays above put their items in the common namespace instead.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False)>
    Public Property PrintMaskMap() As PrintMaskMapItem()
        Get
            Return Me.printMaskMapField
        End Get
        Set
            Me.printMaskMapField = value
        End Set
    End Property

End Class

''' <summary>
''' Wraps a single AdditionalProductItem, so the value half of the pair gets its own element level
''' around the item.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AdditionalProductItemMapItemValue

    Private additionalProductItemField As AdditionalProductItem

    Public Property AdditionalProductItem() As AdditionalProductItem
        Get
            Return Me.additionalProductItemField
        End Get
        Set
            Me.additionalProductItemField = value
        End Set
    End Property

End Class

''' <summary>
''' A key made of two ids that are meant to be matched together. Nothing here prevents two pairs
''' with the same key, so how duplicates are resolved is left to whatever reads the table.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AdditionalProductItemMapItemKey

    Private consumerCategoryIdField As String
    Private priceCategoryIdField As String

    Public Property ConsumerCategoryId() As String
        Get
            Return Me.consumerCategoryIdField
        End Get
        Set
            Me.consumerCategoryIdField = value
        End Set
    End Property

    Public Property PriceCategoryId() As String
        Get
            Return Me.priceCategoryIdField
        End Get
        Set
            Me.priceCategoryIdField = value
        End Set
    End Property

End Class

''' <summary>
''' One entry of the additional-product lookup. Either half may be Nothing, and a Nothing half is
''' then left out of the XML.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AdditionalProductItemMapItem

    Private keyField As AdditionalProductItemMapItemKey
    Private valueField As AdditionalProductItemMapItemValue

    Public Property Key() As AdditionalProductItemMapItemKey
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property

    Public Property Value() As AdditionalProductItemMapItemValue
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property

End Class
