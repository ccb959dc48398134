' Generated types of the SalesConfigurationService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesConfigurationService
    
    ''' <summary>
    ''' The only member is [Default], so this enum holds just the value 0 and serializes as the text
    ''' Default. Any other text for this type in a response makes deserialization fail. It belongs
    ''' to the salescfg v1 commondata namespace and is a distinct type from
    ''' SalesService.ImageTypeEnum, even though both hold only Default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/commondata")>  _
    Public Enum ImageTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Same shape as ImageTypeEnum: one [Default] member with value 0, so a variable of this type
    ''' that is never assigned already equals it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/commondata")>  _
    Public Enum NamedClientTypeEnum
        [Default]
    End Enum
    
    ''' <summary>
    ''' Default is the only legal value; a member appended after it would leave Default at 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salescfg/v1/commondata")>  _
    Public Enum ShiftTypeEnum
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Partial Class GetPointOfSalesRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")>  _
    Public Partial Class GetNamedClientsRequest
        
        ''' <summary>
        ''' Backing field for Name; it stays Nothing until the property is set.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Serialized as the Name child of the anonymous GetNamedClientsRequest element; when left
        ''' as Nothing the serializer writes no Name element, so the request goes out with an empty
        ''' body element.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
End Namespace
