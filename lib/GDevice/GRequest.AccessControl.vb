''' <summary>The members of GRequest that the access control (003) reads and sets: the sold ticket, its validity, the card expected, the more-infos.</summary>
Partial Public Class GRequest
    Public CompanyCode As New GBasic.GBString("")
    Public TicketCode As New GBasic.GBString("")
    Public PriceGroupCode As New GBasic.GBString("")
    Public StartValidityDate As New GBasic.GBDate(Today)
    Public StopValidityDate As New GBasic.GBDate
    ''' <summary>The serial number of the card the encoder must find.</summary>
    Public SerialNumberToCheck As New GBasic.GBString("")
    Public IsDeposit As Boolean
    ''' <summary>True when the request prints again tickets already issued.</summary>
    Public Duplicate As Boolean
    Public RMoreInfos As New List(Of GRMoreInfo)

    Public Function IsDuplicate() As Boolean
        Return Duplicate
    End Function
End Class
