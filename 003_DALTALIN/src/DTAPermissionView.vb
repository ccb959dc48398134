' Wraps a ticket read from a data carrier or keycard as a ticket-control permission view whose
' product starts out as unknown. Both constructors reset the inherited flags to the same defaults,
' so only the serial number, contractor id and remaining units can distinguish one instance from
' another. The remaining units and their unit drive two outputs: a single display line from
' GetDisplayProperties and the RemainingCredit value. Reload, refund and pay-later lookups are all
' turned off, and cancelling is allowed only while the ticket is neither cancelled nor used.
Imports GSDControl
Imports GData.GDeclaration

<Serializable()>
Public Class DTAPermissionView
  Inherits PermissionView
  ''' <summary>
  ''' Shadows hides the base member rather than overriding it, so code holding this object as a
  ''' PermissionView reads the base SerialNumber, not this field.
  ''' </summary>
  Public Shadows SerialNumber As String

  Public Shadows ContractorId As String

  ''' <summary>
  ''' Both constructors set the same defaults and must stay in step, because either path can produce
  ''' the view.
  ''' </summary>
  Public Sub New(ByVal datacarrierId As DataCarrierIdView)
    MyBase.New(datacarrierId)
    Me.Label = GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.UnknownProduct)
    Me.IsKnownB2BCustomer = False
    Me.IsKnownB2CCustomer = False
    Me.IsKnownStartValididityDate = False
    Me.IsKnownTicketPrice = False
    ' Unlike the other flags, this one is set True, so validity is treated as date-and-hour based
    ' by default.
    Me.IsValidityDateAndHour = True
    Me.LastUseDate = Date.MinValue
    Me.IsCapableLastUse = False
    Me.IssuerControlId = 0
    Me.CashDeskCode = String.Empty
    Me.SerialNumber = String.Empty
  End Sub

  Public Sub New(ByVal keycard As GenericIdentification)
    MyBase.New(keycard)
    Me.Label = GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.UnknownProduct)
    Me.IsKnownB2BCustomer = False
    Me.IsKnownB2CCustomer = False
    Me.IsKnownStartValididityDate = False
    Me.IsKnownTicketPrice = False
    Me.IsValidityDateAndHour = True
    Me.LastUseDate = Date.MinValue
    Me.IsCapableLastUse = False
    Me.IssuerControlId = 0
    Me.CashDeskCode = String.Empty
    Me.SerialNumber = String.Empty
  End Sub

  ''' <summary>
  ''' A value of 0 or less makes GetDisplayProperties return Nothing, whatever the unit.
  ''' </summary>
  Public TicketUnitValue As Integer = 0
  ''' <summary>
  ''' Defaults to Day, which reaches Case Else in GetDisplayProperties and yields Nothing, so
  ''' callers must set a unit to get a display line.
  ''' </summary>
  Friend Shadows TicketUnit As PermissionService.ValueUnitEnum = PermissionService.ValueUnitEnum.Day

  Public Overrides ReadOnly Property AccessControlType As GAccessControl.AccessControlTypeEnum
    Get
      Return GAccessControl.AccessControlTypeEnum.TicketControl
    End Get
  End Property

  Public Overrides Function FindReloadTickets(ByVal CompanyCode As String, ByVal CashDeskModelCode As String, Ticket As GData.GTicket, PriceGroup As GData.GPriceGroup, B2BCustomer As GData.GContractCustomer) As GBasic.GItemList
    Return Nothing
  End Function

  Public Overrides Function IsPaylaterAble() As Boolean
    Return False
  End Function

  Public Overrides Function FindPaylaterData(Ticket As GData.GTicket, PriceGroup As GData.GPriceGroup) As PaylaterView
    Return Nothing
  End Function

  ''' <summary>
  ''' Returns a one-element array or Nothing, never an empty array, so callers must check for
  ''' Nothing.
  ''' </summary>
  Public Overrides Function GetDisplayProperties() As PermissionView.DisplayProperty()
    Dim lListOfProperties As List(Of DisplayProperty) = New List(Of DisplayProperty)

    If Me.TicketUnitValue > 0 Then
      Select Case Me.TicketUnit
        ' Hours are shown as minutes, so a TicketUnitValue of 2 displays as "120" followed by the
        ' minute label.
        Case PermissionService.ValueUnitEnum.Hour
          lListOfProperties.Add(
            New DisplayProperty(GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.RemainingTime),
                                CStr(Me.TicketUnitValue * 60) & " " & GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.RemainingTimeMinute)))
          Return lListOfProperties.ToArray
        ' Minutes pass straight through, so 45 displays as "45" followed by the minute label.
        Case PermissionService.ValueUnitEnum.Minute
          lListOfProperties.Add(
            New DisplayProperty(GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.RemainingTime),
                                CStr(Me.TicketUnitValue) & " " & GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.RemainingTimeMinute)))
          Return lListOfProperties.ToArray
        ' Points use the remaining-point label and print the raw count with no unit suffix.
        Case PermissionService.ValueUnitEnum.Point
          lListOfProperties.Add(
            New DisplayProperty(GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.RemainingPoint),
                                Me.TicketUnitValue.ToString()))
          Return lListOfProperties.ToArray
        Case Else
          Return Nothing
      End Select
    End If

    Return Nothing
  End Function

  Public Overrides Function GetMoreInfoProperties() As PermissionView.MoreInfoProperty()
    Return Nothing
  End Function

  Public Overrides Function IsCancelable() As Boolean
    ' Or evaluates both flags, so the result is False as soon as either IsCanceled or
    ' IsAlreadyUsed is True.
    Return Not (Me.IsCanceled Or Me.IsAlreadyUsed)
  End Function

  Public Overrides Function IsRefundable() As Boolean
    Return False
  End Function

  Public Overrides Function IsReloadable() As Boolean
    Return False
  End Function

  Public Overrides ReadOnly Property TicketPermissionType As ETicketPermissionType
    Get
      Return ETicketPermissionType.Unknown
    End Get
  End Property

  Public Overrides ReadOnly Property RemainingCredit As Integer
    Get
      ' Returns the raw count in the ticket's own unit, so 2 hours gives 2 here even though the
      ' display shows 120 minutes.
      Return Me.TicketUnitValue
    End Get
  End Property
End Class
