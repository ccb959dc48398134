' Describes a tax rate as an id, a localized description and a series of TaxRateItem entries. Each
' entry gives a percentage, the date it applies from and a fiscal id. The entries are kept in the
' order written, with no sorting by ValidFrom and no check for overlaps.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class TaxRateItem

    ''' <summary>
    ''' Decimal keeps the exact digits given, so a rate read from XML is not rounded through binary
    ''' floating point.
    ''' </summary>
    Private taxRatePercentageField As Decimal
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

    ''' <summary>
    ''' DataType date writes only the calendar part, as xs:date. Any time of day on the Date is
    ''' dropped on output and reads back as midnight.
    ''' </summary>
    <XmlElement(DataType:="date")>
    Public Property ValidFrom() As Date
        Get
            Return Me.validFromField
        End Get
        Set
            Me.validFromField = value
        End Set
    End Property

    Public Property FiscalId() As String
        Get
            Return Me.fiscalIdField
        End Get
        Set
            Me.fiscalIdField = value
        End Set
    End Property

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class TaxRate

    Private idField As String
    Private descriptionField As LocalizedText()
    Private taxRateItemsField As TaxRateItem()

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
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

    ''' <summary>
    ''' IsNullable:=False skips Nothing entries, so the XML holds only items that exist.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False)>
    Public Property TaxRateItems() As TaxRateItem()
        Get
            Return Me.taxRateItemsField
        End Get
        Set
            Me.taxRateItemsField = value
        End Set
    End Property

End Class
