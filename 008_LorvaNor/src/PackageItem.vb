' Describes one component of a package product and the optional quantity range a buyer may pick
' for it. PackageItem carries a fixed Quantity and, through VariablePackageItem, a
' VariableQuantityInput. Each bound of that range is written only when its Specified flag is set,
' so a range can have a minimum, a maximum, both or neither.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' MinQuantity and MaxQuantity are value types and cannot be Nothing, so the paired Specified flags
''' decide whether they appear. XmlSerializer writes a bound only when its flag is True, and sets
''' the flag on reading when the element is found. For example, setting MinQuantity to 5 without
''' setting MinQuantitySpecified leaves the minimum out of the XML entirely.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class VariableQuantityInput

    Private minQuantityField As ULong
    Private minQuantityFieldSpecified As Boolean
    Private maxQuantityField As ULong
    Private maxQuantityFieldSpecified As Boolean

    Public Property MinQuantity() As ULong
        Get
            Return Me.minQuantityField
        End Get
        Set
            Me.minQuantityField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. The serializer still finds the flag by its
    ''' name and uses it to decide whether MinQuantity is emitted.
    ''' </summary>
    <XmlIgnore()>
    Public Property MinQuantitySpecified() As Boolean
        Get
            Return Me.minQuantityFieldSpecified
        End Get
        Set
            Me.minQuantityFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' The bounds are independent. No ordering is checked, so a minimum above the maximum is
    ''' accepted as it is.
    ''' </summary>
    Public Property MaxQuantity() As ULong
        Get
            Return Me.maxQuantityField
        End Get
        Set
            Me.maxQuantityField = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property MaxQuantitySpecified() As Boolean
        Get
            Return Me.maxQuantityFieldSpecified
        End Get
        Set
            Me.maxQuantityFieldSpecified = value
        End Set
    End Property

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PackageItem

    Private productIdField As String
    Private quantityField As ULong
    ''' <summary>
    ''' When this is Nothing, the VariablePackageItem element is omitted. Quantity is written either
    ''' way, so a fixed count and a range can appear together.
    ''' </summary>
    Private variablePackageItemField As VariableQuantityInput
    Private consumerCategoryIdField As String
    Private attributesField As Attribute()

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

    Public Property VariablePackageItem() As VariableQuantityInput
        Get
            Return Me.variablePackageItemField
        End Get
        Set
            Me.variablePackageItemField = value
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

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Attributes() As Attribute()
        Get
            Return Me.attributesField
        End Get
        Set
            Me.attributesField = value
        End Set
    End Property

End Class
