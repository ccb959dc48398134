''' <summary>A permission held by a key card (or sold on a barcode ticket).</summary>
Public Class GPermission
    Public Class DisplayProperty
        Public Name As String
        Public Value As String
    End Class

    Public TicketLabel As String = ""
    Public TicketCode As String = ""
    Public TicketUsage As Short
    Public EndValidity As Date
    Public bExtensionOK As Boolean
    Public IsCapableLastUse As Boolean = True
    Public IsAlreadyUsed As Boolean
    Public LastUseDate As Date
    Friend View As KCView

    Public Function GetDisplayProperties() As DisplayProperty()
        ' The Ticket value is the code and usage joined with no separator, so TicketCode "SKI"
        ' with TicketUsage 3 shows "SKI3".
        Return {New DisplayProperty With {.Name = "Ticket", .Value = TicketCode & TicketUsage},
                New DisplayProperty With {.Name = "End of validity", .Value = EndValidity.ToShortDateString}}
    End Function

    Public Sub SelectToBeExtended()
        ' View is a Friend field that the shown code never sets, so it must be assigned before
        ' this call, or a NullReferenceException is thrown.
        View.ToBeExtended = Me
    End Sub

    Public Overrides Function ToString() As String
        Return TicketLabel & " " & EndValidity.ToShortDateString
    End Function
End Class
