#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' Answer to one booked OrderInformation: the order's id and confirmation number and the ticket items made for it,
''' each with its permission serial number and the identification created; ErrorInformation when it was refused.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class OrderConfirmation
    Public Property OrderId As String
    Public Property ConfirmationNumber As String
    <XmlArrayItem(IsNullable:=False)>
    Public Property TicketItems As TicketItem()
    Public Property ErrorInformation As ErrorInformation
End Class
