' Describes printable layouts and how one is chosen. PrintMask is a sized layout with a localized
' name and description, an optional base mask id and an ordered list of PrintMaskItem entries.
' TextPrintMaskItem is a kind of PrintMaskItem that carries a font, color, alignment, format flags
' and its own height. PrintMaskMapItem pairs a PrintMaskMapItemKey with a PrintMaskMapItemValue.
' The key combines media type, consumer category, price category, attributes and usage, and the
' value names the mask id and ticket media id. An array of these pairs is the selection table that
' AdditionalProductItem.PrintMaskMap carries.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Adds text settings to the members it inherits from PrintMaskItem. An instance can sit in
''' PrintMask.PrintMaskItems because that array is typed as the base class.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class TextPrintMaskItem
    Inherits PrintMaskItem

    ''' <summary>
    ''' Each TextPrintItem is written inside a TextPrintItems wrapper. Nothing entries are skipped
    ''' rather than written as nil.
    ''' </summary>
    Private textPrintItemsField As TextPrintItem()
    Private fontField As Font
    Private textColorField As Color
    ''' <summary>
    ''' Alignment and LineAlignment share one enum type but are separate settings. Neither has a
    ''' Specified flag, so both are always written, even when never set.
    ''' </summary>
    Private alignmentField As StringAlignmentEnum
    Private lineAlignmentField As StringAlignmentEnum
    ''' <summary>
    ''' The flags are kept as a list, one StringFormatFlag element each, rather than combined into a
    ''' single value. Their order and any repeats are kept exactly as given.
    ''' </summary>
    Private stringFormatFlagsField As StringFormatFlagEnum()
    ''' <summary>
    ''' Decimal keeps the exact digits given, so 12.5 stays 12.5 with no binary rounding. The value
    ''' is always written, as 0 if never set.
    ''' </summary>
    Private heightField As Decimal

    <XmlArrayItem(IsNullable:=False)>
    Public Property TextPrintItems() As TextPrintItem()
        Get
            Return Me.textPrintItemsField
        End Get
        Set
            Me.textPrintItemsField = value
        End Set
    End Property

    Public Property Font() As Font
        Get
            Return Me.fontField
        End Get
        Set
            Me.fontField = value
        End Set
    End Property

    Public Property TextColor() As Color
        Get
            Return Me.textColorField
        End Get
        Set
            Me.textColorField = value
        End Set
    End Property

    Public Property Alignment() As StringAlignmentEnum
        Get
            Return Me.alignmentField
        End Get
        Set
            Me.alignmentField = value
        End Set
    End Property

    Public Property LineAlignment() As StringAlignmentEnum
        Get
            Return Me.lineAlignmentField
        End Get
        Set
            Me.lineAlignmentField = value
        End Set
    End Property

    <XmlArrayItem("StringFormatFlag", IsNullable:=False)>
    Public Property StringFormatFlags() As StringFormatFlagEnum()
        Get
            Return Me.stringFormatFlagsField
        End Get
        Set
            Me.stringFormatFlagsField = value
        End Set
    End Property

    Public Property Height() As Decimal
        Get
            Return Me.heightField
        End Get
        Set
            Me.heightField = value
        End Set
    End Property

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PrintMask

    Private idField As String
    Private nameField As LocalizedText()
    ''' <summary>
    ''' Holds another mask's id as a string only. No lookup of that mask happens in this class.
    ''' </summary>
    Private basePrintMaskField As String
    Private descriptionField As LocalizedText()
    ''' <summary>
    ''' Width and Height are plain decimals with no unit or range checks, so zero or negative sizes
    ''' are stored as given.
    ''' </summary>
    Private widthField As Decimal
    Private heightField As Decimal
    Private printerTypeField As String
    Private printMaskItemsField As PrintMaskItem()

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

    Public Property BasePrintMask() As String
        Get
            Return Me.basePrintMaskField
        End Get
        Set
            Me.basePrintMaskField = value
        End Set
    End Property

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Description() As LocalizedText()
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property

    Public Property Width() As Decimal
        Get
            Return Me.widthField
        End Get
        Set
            Me.widthField = value
        End Set
    End Property

    Public Property Height() As Decimal
        Get
            Return Me.heightField
        End Get
        Set
            Me.heightField = value
        End Set
    End Property

    Public Property PrinterType() As String
        Get
            Return Me.printerTypeField
        End Get
        Set
            Me.printerTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as the base PrintMaskItem so that different item kinds can share one list. The items
    ''' keep their array order in the XML.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False)>
    Public Property PrintMaskItems() As PrintMaskItem()
        Get
            Return Me.printMaskItemsField
        End Get
        Set
            Me.printMaskItemsField = value
        End Set
    End Property

End Class

''' <summary>
''' The result of a mask lookup: the print mask id and the ticket media id to use, both plain
''' strings.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PrintMaskMapItemValue

    Private printMaskIdField As String
    Private ticketMediaIdField As String

    Public Property PrintMaskId() As String
        Get
            Return Me.printMaskIdField
        End Get
        Set
            Me.printMaskIdField = value
        End Set
    End Property

    Public Property TicketMediaId() As String
        Get
            Return Me.ticketMediaIdField
        End Get
        Set
            Me.ticketMediaIdField = value
        End Set
    End Property

End Class

''' <summary>
''' A key that combines up to five parts, one of them an attributes array. Nothing here defines how
''' partial or repeated keys are compared.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PrintMaskMapItemKey

    Private ticketMediaTypeField As TicketMediaTypeEnum
    Private consumerCategoryIdField As String
    Private priceCategoryIdField As String
    Private attributesField As Attribute()
    ''' <summary>
    ''' Enum fields without a Specified flag are always written, so TicketMediaType and
    ''' PrintMaskUsage appear in the XML even when never set.
    ''' </summary>
    Private printMaskUsageField As PrintMaskUsageEnum

    Public Property TicketMediaType() As TicketMediaTypeEnum
        Get
            Return Me.ticketMediaTypeField
        End Get
        Set
            Me.ticketMediaTypeField = value
        End Set
    End Property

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

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Attributes() As Attribute()
        Get
            Return Me.attributesField
        End Get
        Set
            Me.attributesField = value
        End Set
    End Property

    Public Property PrintMaskUsage() As PrintMaskUsageEnum
        Get
            Return Me.printMaskUsageField
        End Get
        Set
            Me.printMaskUsageField = value
        End Set
    End Property

End Class

''' <summary>
''' Follows the same key/value pattern as the other map items. Pairs are stored in array order with
''' no uniqueness check.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PrintMaskMapItem

    Private keyField As PrintMaskMapItemKey
    Private valueField As PrintMaskMapItemValue

    Public Property Key() As PrintMaskMapItemKey
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property

    Public Property Value() As PrintMaskMapItemValue
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property

End Class
