''' <summary>
''' A print or encode request handed to a device: the ticket, its codes and fields. A request is
''' known by its cash desk, code and printers; UpdateInProcess stores its state where
''' GGDevice.FindRequestInProcess reads it back.
''' </summary>
Partial Public Class GRequest
    Public CashDeskCode As String = ""
    Public Code As String = ""
    Public LocalPrinterCode As String = ""
    Public DistantPrinterCode As String = ""
    Public Status As GDeclaration.ERequestStatus = GDeclaration.ERequestStatus.EPrintWaiting
    Public StatusText As String = ""
    Public LogMessage As String = ""
    ''' <summary>The copies to print, and how many of them are done.</summary>
    Public Quantity As Integer
    Public NumberOfPrinted As Integer
    Public IsSpecimen As Boolean
    Public SerialNumber As New GBasic.GBString("")
    Public RTicketsCodes As New GCollectionGRTicketCode
    Public RFields As New List(Of GRField)
    Private NextField As Integer

    ''' <summary>Fills Field with the request's first field. False when it has none.</summary>
    Public Function FindFirstField(ByRef Field As GRField) As Boolean
        NextField = 0
        Return FindNextField(Field)
    End Function

    ''' <summary>Fills Field with the request's next field. False after the last one.</summary>
    Public Function FindNextField(ByRef Field As GRField) As Boolean
        If NextField >= RFields.Count Then Return False
        RFields(NextField).CopyTo(Field)
        NextField += 1
        Return True
    End Function

    ''' <summary>Stores the request's state as the one in process, and logs LogMessage.</summary>
    Public Sub UpdateInProcess()
        GDevGlobal.Instance.UpdateRequestInProcess(Me)
        If LogMessage <> "" Then Trace.Print(GBasicCS.TraceLevel.Info, LogMessage)
    End Sub

    Private Shared ReadOnly Trace As New GBasicCS.GTrace(GBasicCS.TraceSourceEnum.EGMonitor)

    ''' <summary>Copies the keys, status, counts, serial numbers and fields into Target, and returns it.</summary>
    Friend Function CopyState(ByVal Target As GRequest) As GRequest
        Target.CashDeskCode = CashDeskCode
        Target.Code = Code
        Target.LocalPrinterCode = LocalPrinterCode
        Target.DistantPrinterCode = DistantPrinterCode
        Target.Status = Status
        Target.StatusText = StatusText
        Target.Quantity = Quantity
        Target.NumberOfPrinted = NumberOfPrinted
        Target.IsSpecimen = IsSpecimen
        Target.SerialNumber = New GBasic.GBString(SerialNumber.Value)
        Target.RTicketsCodes = New GCollectionGRTicketCode
        For Each t As GRTicketCode In RTicketsCodes
            Target.RTicketsCodes.Add(New GRTicketCode With {.PermissionSerialNumber = t.PermissionSerialNumber})
        Next
        Target.RFields = New List(Of GRField)(RFields)
        Return Target
    End Function
End Class
