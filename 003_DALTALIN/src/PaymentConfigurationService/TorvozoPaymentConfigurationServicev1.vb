Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' The proxy class of this service: only the operations the
' program calls, in the style of the other generated proxies.
Namespace PaymentConfigurationService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TorvozoPaymentConfigurationServicev1", [Namespace]:="http://www.torvozo.com/dta/payment/v1/paymentconfigws")>  _
    Partial Public Class TorvozoPaymentConfigurationServicev1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the header object for calls whose SoapHeader attribute names
        ''' AuthenticationHeaderValue, as GetPaymentTypes does, so it must be set before such a
        ''' call.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                Return Me.authenticationHeaderValueField
            End Get
            Set
                Me.authenticationHeaderValueField = value
            End Set
        End Property

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/payment/v1/paymentconfigws:getPaymentTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPaymentTypes(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg")> ByVal GetPaymentTypesRequest As GetPaymentTypesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetPaymentTypesResponse", Namespace:="http://www.torvozo.com/dta/payment/v1/paymentconfigmsg"), System.Xml.Serialization.XmlArrayItemAttribute("PaymentType", IsNullable:=false)> PaymentType()
            ' Invoke blocks until the reply is read. Because of the Bare parameter style, the
            ' request object itself becomes the body element. A SOAP fault arrives as a thrown
            ' SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("GetPaymentTypes", New Object() {GetPaymentTypesRequest})
            ' results(0) is the array read from the GetPaymentTypesResponse wrapper; if it is
            ' Nothing, CType passes Nothing through, so callers should test for Nothing as well as
            ' for a zero-length array.
            Return CType(results(0),PaymentType())
        End Function
    End Class
End Namespace
