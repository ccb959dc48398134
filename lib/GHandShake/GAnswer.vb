''' <summary>The inquiry answers of one response.</summary>
Public Class GAnswer
    Private ReadOnly colInquiries As New List(Of GInquiry)

    Friend Sub New(ByVal inquiries As IEnumerable(Of Dictionary(Of String, Object)))
        For Each d As Dictionary(Of String, Object) In inquiries
            colInquiries.Add(New GInquiry(d))
        Next
    End Sub

    Public Function GetInquiry(ByVal InquiryType As GGlobal.EACHS2InquiryType) As GInquiry
        ' Returns the first inquiry answer of that type in the server's order, or Nothing when the
        ' response has none of that type.
        Return colInquiries.FirstOrDefault(Function(i) i.InquiryType = InquiryType)
    End Function
End Class
