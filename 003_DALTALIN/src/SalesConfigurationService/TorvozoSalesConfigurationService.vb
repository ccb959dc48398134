Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' The proxy class of this service: only the operations the
' program calls, in the style of the other generated proxies.
Namespace SalesConfigurationService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TorvozoSalesConfigurationService", [Namespace]:="http://www.torvozo.com/dta/salescfg/v1/salescfgws")>  _
    Partial Public Class TorvozoSalesConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the SOAP header for all three operations. Each operation's SoapHeaderAttribute
        ''' names the AuthenticationHeaderValue member as a string, and the protocol reads it
        ''' through reflection when it builds the request. So set it before calling, and keep the
        ''' property name and the attribute text in step.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' The value stays on the proxy until replaced, so one assignment serves GetVersion,
        ''' GetPointOfSales and GetNamedClients alike.
        ''' </summary>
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
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/salescfg/v1/salescfgws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")> GetVersionResponse
            ' Invoke looks the operation up by the name passed as text, so the string must match
            ' this method's own name. It serializes the single argument as the bare message body
            ' (ParameterStyle Bare, no wrapper element) and posts it with the SOAPAction from the
            ' attribute. When the service returns a fault, it throws a SoapException.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' Element 0 of the results array holds the deserialized GetVersionResponse element.
            Return CType(results(0),GetVersionResponse)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/salescfg/v1/salescfgws:getPointOfSalesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPointOfSales(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")> ByVal GetPointOfSalesRequest As GetPointOfSalesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetPointOfSalesResponse", Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs"), System.Xml.Serialization.XmlArrayItemAttribute("PointOfSale", IsNullable:=false)> PointOfSale()
            ' The response is read as the GetPointOfSalesResponse array element rather than as a
            ' wrapper class, and each PointOfSale child becomes one array entry.
            Dim results() As Object = Me.Invoke("GetPointOfSales", New Object() {GetPointOfSalesRequest})
            Return CType(results(0),PointOfSale())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/salescfg/v1/salescfgws:getNamedClientsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetNamedClients(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs")> ByVal GetNamedClientsRequest As GetNamedClientsRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetNamedClientsResponse", Namespace:="http://www.torvozo.com/dta/salescfg/v1/salescfgmsgs"), System.Xml.Serialization.XmlArrayItemAttribute("NamedClient", IsNullable:=false)> NamedClient()
            ' GetNamedClientsRequest.Name travels in the body here; the returned array is built
            ' from the NamedClient children of GetNamedClientsResponse.
            Dim results() As Object = Me.Invoke("GetNamedClients", New Object() {GetNamedClientsRequest})
            Return CType(results(0),NamedClient())
        End Function
    End Class
End Namespace
