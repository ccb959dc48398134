' Holds a barcode value and its symbology as an XML-serializable identification type, with a copy
' constructor from the permission service's barcode type. Equality depends on both values and on
' the exact runtime type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class BarcodeIdentification
        Inherits ETicketAbleIdentification
        
        Private identificatorField As String
        
        Private symbologyField As BarcodeSymbologyEnum
        
        Public Sub New(ByVal Identificator As String, ByVal Symbology As BarcodeSymbologyEnum)
            MyBase.New
            Me.Identificator = Identificator
            Me.Symbology = Symbology
        End Sub
        
        Public Sub New(ByVal identification As DALTALIN.PermissionService.BarcodeIdentification)
            ' Converts the permission service's symbology to this enum with CType, so the two
            ' enums must line up value for value; a Nothing argument throws before any field is
            ' set.
            Me.New(identification.Identificator, CType(identification.Symbology,BarcodeSymbologyEnum))
        End Sub
        
        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to create instances before it fills
        ''' the properties.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            
            ' Uses an exact type match, so an instance of a subclass never equals a
            ' BarcodeIdentification, even with the same values.
            If ((obj Is Nothing)  _
                        OrElse (Not (obj.GetType Is GetType(BarcodeIdentification)))) Then
                Return False
            End If
            
            Dim p As BarcodeIdentification = CType(obj,BarcodeIdentification)
            
            ' VB string "=" treats Nothing and "" as equal and compares case-sensitively under the
            ' default binary comparison.
            Return ((Identificator = p.Identificator)  _
                        And (Symbology = p.Symbology))
        End Function
        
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
