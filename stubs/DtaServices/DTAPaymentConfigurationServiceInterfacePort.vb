' Stand-in for the DTA payment configuration web service that 003_DALTALIN
' (GAccessControlDTA.GetDefaultElectronicPaymentType) calls; hosted by stubs/SoapHost at
' .../DTAPaymentConfigurationServiceInterfacePort. It answers the payment types of DtaCatalog.xml, only the
' active ones when the Active filter is asked.
Imports DALTALIN.PaymentConfigurationService

<WebService(Namespace:="http://www.torvozo.com/dta/payment/v1/paymentconfigws")>
Public Class DTAPaymentConfigurationServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/payment/v1/paymentconfigmsg"

    <WebMethod(), SoapDocumentMethod("http://www.torvozo.com/dta/payment/v1/paymentconfigws:getPaymentTypesIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetPaymentTypes(<XmlElement([Namespace]:=Msgs)> ByVal GetPaymentTypesRequest As GetPaymentTypesRequest) As <XmlArray("GetPaymentTypesResponse", [Namespace]:=Msgs), XmlArrayItem("PaymentType", IsNullable:=False)> PaymentType()
        Dim c As PaymentTypesSearchCriteria = GetPaymentTypesRequest.SearchCriteria
        Dim activeOnly As Boolean = c IsNot Nothing AndAlso c.ActiveFilterEnumSpecified AndAlso c.ActiveFilterEnum = ActiveFilterEnum.Active
        Return If(DtaCatalogData.Load().PaymentTypes, New PaymentType() {}).Where(Function(p) p.Active OrElse Not activeOnly).ToArray()
    End Function
End Class
