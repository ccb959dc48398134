''' <summary>
''' A printer error raised while a sale operation was printed.
''' </summary>
Public Class GSError
    Public CompanyCode As New GBasic.GBString
    Public SCashState_InternalRef As New GBasic.GBString
    Public InternalRef As Double
    Public ErrorInternalRef As Double
    Public ErrorDate As New GBasic.GBDate
    Public Label As New GBasic.GBString
    Public TransactionCode As Double
    Public TicketNumber As Double
    Public Source As Integer
    Public PrinterCode As Integer
    Public PrinterTypeCode As Integer
    Public PrinterLabel As New GBasic.GBString
    Public ErrorCode As Integer
End Class
