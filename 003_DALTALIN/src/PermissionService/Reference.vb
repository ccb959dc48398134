' Holds two identification shapes, a chip-based data carrier and a barcode, as XML-serializable
' subclasses of ETicketAbleIdentification in the PermissionService namespace. Each class has three
' constructors: one taking the values directly, a copy constructor taking the same-named
' SalesService type that forwards its fields to the value constructor, and an empty one for the
' XML serializer. The properties only read and write their backing fields, so nothing is validated
' here.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute()>  _
    Public Class DataCarrierDescriptor
        Inherits ETicketAbleIdentification
        
        Private chipIdField As String
        
        Private serialNumberField As String
        
        Private luhnNumberField As Short
        
        Public Sub New(ByVal ChipId As String, ByVal SerialNumber As String, ByVal LuhnNumber As Short)
            ' Assigns through the properties rather than the fields, so any logic later added to
            ' the setters also runs during construction.
            Me.ChipId = ChipId
            Me.SerialNumber = SerialNumber
            Me.LuhnNumber = LuhnNumber
        End Sub
        
        Public Sub New(ByVal identification As DALTALIN.SalesService.DataCarrierDescriptor)
            ' The arguments are read before the value constructor runs, so passing Nothing throws
            ' NullReferenceException before any field is set.
            MyClass.New(identification.ChipId, identification.SerialNumber, identification.LuhnNumber)
        End Sub
        
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor; it creates the object empty
        ''' and then fills it through the public properties.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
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
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute()>  _
    Public Class BarcodeIdentification
        Inherits ETicketAbleIdentification
        
        Private identificatorField As String
        
        Private symbologyField As BarcodeSymbologyEnum
        
        Public Sub New(ByVal Identificator As String, ByVal Symbology As BarcodeSymbologyEnum)
            Me.Identificator = Identificator
            Me.Symbology = Symbology
        End Sub
        
        Public Sub New(ByVal identification As DALTALIN.SalesService.BarcodeIdentification)
            ' CType between two enum types converts by underlying number, not by member name, so
            ' both enums must give the same number to the same symbology; a number with no
            ' matching member is passed through unchecked.
            MyClass.New(identification.Identificator, CType(identification.Symbology,BarcodeSymbologyEnum))
        End Sub
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property Identificator() As String
            Get
                Return Me.identificatorField
            End Get
            Set
                Me.identificatorField = value
            End Set
        End Property
        
        Public Property Symbology() As BarcodeSymbologyEnum
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
            End Set
        End Property
    End Class
    
End Namespace
