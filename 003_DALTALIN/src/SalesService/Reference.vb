' Defines XML-serializable data classes for the SalesService namespace that map to types in the
' catalog XML namespace named in each attribute. Each AttributeValue subclass holds exactly one
' typed Value, and the typed subclass chosen decides how that value is written as XML. The
' serializer builds each object with the parameterless constructor and then fills it through the
' property setters, while code can use the one-argument constructor instead. DataCarrierDescriptor
' identifies a data carrier by chip id, serial number and Luhn number, can be copied from its
' PermissionService counterpart, and treats two descriptors as equal when all three parts match.
' Option Strict Off lets implicit narrowing conversions compile in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' Uses the attribute's XML namespace so that a string value maps to the catalog type of the
    ''' same name and is not mixed up with same-named types elsewhere.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class StringAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Stays Nothing until set, so the serializer writes no Value element for an unset
        ''' instance.
        ''' </summary>
        Private valueField As String
        
        Public Sub New(ByVal value As String)
            MyBase.New
            Me.Value = value
        End Sub
        
        ''' <summary>
        ''' The parameterless constructor is required by XmlSerializer, which creates the object
        ''' first and fills it through the property setters.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class ImageAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' The field holds the Image type as resolved within this namespace, and it stays Nothing
        ''' until set.
        ''' </summary>
        Private valueField As Image
        
        Public Sub New(ByVal value As Image)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As Image
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DateAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' As a value type, this field is Date.MinValue when unset, so an unset instance still
        ''' serializes a date.
        ''' </summary>
        Private valueField As Date
        
        Public Sub New(ByVal value As Date)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' DataType "date" writes only the calendar part, so 2 March at 14:30 goes out as the date
        ''' alone and the time is lost on a round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DateTimeAttributeValue
        Inherits AttributeValue
        
        Private valueField As Date
        
        Public Sub New(ByVal value As Date)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Has no DataType override, so the full date and time are serialized, which is the only
        ''' difference from DateAttributeValue.
        ''' </summary>
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class IntAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Holds a 32-bit signed value that defaults to 0, so an unset instance cannot be told
        ''' apart from an explicit zero.
        ''' </summary>
        Private valueField As Integer
        
        Public Sub New(ByVal value As Integer)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class LongAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Use this instead of IntAttributeValue when values go beyond the 32-bit range, since Long
        ''' is 64-bit signed.
        ''' </summary>
        Private valueField As Long
        
        Public Sub New(ByVal value As Long)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As Long
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class UnsignedLongAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' ULong is unsigned 64-bit, so negative numbers cannot be stored, while values up to twice
        ''' the Long maximum can.
        ''' </summary>
        Private valueField As ULong
        
        Public Sub New(ByVal value As ULong)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As ULong
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class BooleanAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Defaults to False, so an unset instance reads the same as an explicit false.
        ''' </summary>
        Private valueField As Boolean
        
        Public Sub New(ByVal value As Boolean)
            MyBase.New
            Me.Value = value
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DataCarrierDescriptor
        Inherits ETicketAbleIdentification
        
        ''' <summary>
        ''' The three fields together form the identity that Equals compares.
        ''' </summary>
        Private chipIdField As String
        
        Private serialNumberField As String
        
        ''' <summary>
        ''' The Luhn number is stored separately as a Short and is not derived from the serial
        ''' number here.
        ''' </summary>
        Private luhnNumberField As Short
        
        Public Sub New(ByVal ChipId As String, ByVal SerialNumber As String, ByVal LuhnNumber As Short)
            MyBase.New
            Me.ChipId = ChipId
            Me.SerialNumber = SerialNumber
            Me.LuhnNumber = LuhnNumber
        End Sub
        
        ''' <summary>
        ''' Copies the three identity parts from the PermissionService descriptor, and a Nothing
        ''' argument throws when its members are read.
        ''' </summary>
        Public Sub New(ByVal identification As DALTALIN.PermissionService.DataCarrierDescriptor)
            Me.New(identification.ChipId, identification.SerialNumber, identification.LuhnNumber)
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Requires the exact runtime type, so a subclass instance is never equal to this class
        ''' even when all three parts match.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If ((obj Is Nothing)  _
                        OrElse (obj.GetType IsNot GetType(DataCarrierDescriptor))) Then
                Return False
            End If
            Dim otherDescriptor As DataCarrierDescriptor = CType(obj,DataCarrierDescriptor)
            ' VB string = treats Nothing and an empty string as equal, so a descriptor with ChipId
            ' Nothing equals one with ChipId "" when the other parts match.
            Return ((ChipId = otherDescriptor.ChipId)  _
                        And (SerialNumber = otherDescriptor.SerialNumber)  _
                        And (LuhnNumber = otherDescriptor.LuhnNumber))
        End Function
        
        Public Property ChipId() As String
            Get
                Return Me.chipIdField
            End Get
            Set
                Me.chipIdField = value
            End Set
        End Property
        
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        Public Property LuhnNumber() As Short
            Get
                Return Me.luhnNumberField
            End Get
            Set
                Me.luhnNumberField = value
            End Set
        End Property
    End Class
    
End Namespace
