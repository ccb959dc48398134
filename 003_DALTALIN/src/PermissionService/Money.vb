' Money is a serializable data class that pairs a decimal amount with a currency code enum. The
' XmlTypeAttribute maps it to the service's XML namespace, so XML serialization reads and writes
' it in web service messages. Each property simply reads or writes its private backing field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v10/commondata")>  _
    Public Class Money
        
        ''' <summary>
        ''' When no amount is set, this field stays at the Decimal default of 0.
        ''' </summary>
        Private amountField As Decimal
        
        ''' <summary>
        ''' When no currency is set, this field holds the enum's zero value.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
    End Class
    
End Namespace
