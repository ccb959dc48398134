''' <summary>One inquiry answer: the tickets (carriers) found, each with its permissions.</summary>
Public Class GInquiry
    Public InquiryType As GGlobal.EACHS2InquiryType
    Private ReadOnly colTickets As New List(Of GTicket)

    Friend Sub New(ByVal d As Dictionary(Of String, Object))
        InquiryType = CType([Enum].Parse(GetType(GGlobal.EACHS2InquiryType), CStr(GGlobal.Item(d, "type"))), GGlobal.EACHS2InquiryType)
        For Each t As Dictionary(Of String, Object) In GGlobal.Items(d, "tickets")
            colTickets.Add(New GTicket(t))
        Next
    End Sub

    Public Function GetFirstTicket() As GTicket
        Return colTickets.FirstOrDefault()
    End Function

    ''' <summary>The permission with this UPId on any ticket of the answer, or Nothing.</summary>
    Public Function GetPermission(ByVal UPId As String) As GPermission
        For Each t As GTicket In colTickets
            Dim p As GPermission = t.Permissions.FirstOrDefault(Function(x) x.UPId = UPId)
            If p IsNot Nothing Then Return p
        Next
        Return Nothing
    End Function
End Class
