#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class CancelationError
    Inherits ErrorInformation
    ''' <summary>
    ''' Carries the item or ticket item id of a failed cancellation beside the inherited code and
    ''' message.
    ''' </summary>
    Public Property ItemId As String
    Public Property TicketItemId As String
End Class
