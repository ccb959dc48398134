' Collects the rides recorded on one permission by asking the permission service for its history,
' contractor by contractor. GetRideHistory turns each access transaction into a ride view through
' GetRide, which drops entries whose access outcome gets no label from GetAccessInfoLabel and
' GetMessage, and copies the other ride fields from the filter. Property updates whose key ends in
' Remaining write the remaining quota onto the rides holding the latest date seen so far, so the
' result depends on the order in which the entries come back.
Imports DALTALIN.PermissionService

Public Class GMRide

    ''' <summary>
    ''' Only the first contractor whose call returns a non-empty history supplies rides. Contractors
    ''' with an empty history or a failing call are skipped, and an empty collection is returned
    ''' when none has any history.
    ''' </summary>
    Public Shared Function GetRideHistory(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal RideFilter As GSDControl.GRideFilter) As GSDControl.GCollectionGRideView
        Dim lItem As New GSDControl.GCollectionGRideView
        ' Starts ten years back, so any ride at or after that point becomes the latest date; older
        ' rides never move it.
        Dim LastDate As Date = Now.AddYears(-10)
        Dim LRideView As GSDControl.GRideView
        GGlobal.logFile.LogSection("GetRideHistory: Start")
        For Each LContractor As GContractorCatalogue In GDataProxy.GetContractors(CompanyCode)
            Dim LGetPermissionHistoryRequest As GetPermissionHistoryRequest = Nothing
            LGetPermissionHistoryRequest = GetGetPermissionHistoryRequest(RideFilter.PermissionSerialNumber, LContractor.ContractorId.Value)
            Try
                Dim Result As GetPermissionHistoryResponse = GAccessControlDTA.GetPermissionService(-1).GetPermissionHistory(LGetPermissionHistoryRequest)
                If Result.PermissionHistory Is Nothing OrElse Result.PermissionHistory.Length = 0 Then
                    Continue For
                End If
                For Each LEntry As PermissionHistoryEntry In Result.PermissionHistory
                    If TypeOf LEntry Is AccessTransaction Then
                        LRideView = GetRide(CType(LEntry, AccessTransaction), RideFilter)
                        If LRideView IsNot Nothing Then
                            If LastDate < LRideView.RideDate Then
                                LastDate = LRideView.RideDate
                            End If
                            lItem.Add(LRideView, Nothing, Nothing, Nothing)
                        End If
                    ElseIf TypeOf LEntry Is PropertyUpdateEntry Then
                        'Sono dei cambi di stato del permesso, alla fine dell'eventuale ultima corsa non ancora sincronizzata lasciano una riga con la quota residua senza corsa associata
                        Dim LPropertyUpdateEntry As PropertyUpdateEntry = CType(LEntry, PropertyUpdateEntry)
                        If LPropertyUpdateEntry.Property IsNot Nothing AndAlso LPropertyUpdateEntry.Property.Length > 0 Then
                            For Each LAfter As PropertyChange In LPropertyUpdateEntry.Property
                                If IsRemainingProperty(LAfter.Key) Then
                                    For Each LRide As GSDControl.GRideView In lItem
                                        ' Every ride already collected whose date equals the
                                        ' newest ride date receives the value. Rides sharing a
                                        ' timestamp all get it, and a later update overwrites an
                                        ' earlier one. An update met before any ride, or one
                                        ' carrying a non-long value, changes nothing.
                                        If LastDate = LRide.RideDate AndAlso TypeOf (LAfter.After) Is LongAttributeValue Then
                                            Dim LLongAttribute As LongAttributeValue = CType(LAfter.After, LongAttributeValue)
                                            LRide.Remaining = LLongAttribute.Value.ToString
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If
                Next

                ' Stops after the first contractor with a non-empty history, even if none of its
                ' entries became a ride.
                Exit For

            Catch ex As Exception
                ' Failures partway through the entries also land here. Rides already added from
                ' that contractor stay in the result, and the next contractor is tried.
                GGlobal.logFile.Log(GBasicCS.TraceLevel.Errors, ex.ToString)
                'Elegante mente in caso di errore passiamo al prossimo
                Continue For
            End Try

        Next
        GGlobal.logFile.LogSection("GetRideHistory: End")
        Return lItem
    End Function

    ''' <summary>
    ''' Case-sensitive suffix match. A Nothing key throws, and GetRideHistory logs that before
    ''' moving to the next contractor.
    ''' </summary>
    Private Shared Function IsRemainingProperty(ByVal key As String) As Boolean
        If key.EndsWith("Remaining") Then
            Return True
        End If
        Return False
    End Function

    Private Shared Function GetGetPermissionHistoryRequest(ByVal permissionSerialNumber As String, ByVal ContractorId As String) As GetPermissionHistoryRequest
        Return New GetPermissionHistoryRequest() With {.SerialNumber = permissionSerialNumber, .ContractorId = ContractorId}
    End Function

    ''' <summary>
    ''' Returns Nothing for a missing entry or an empty label, and the caller skips such entries.
    ''' Otherwise the location is the first entered area name and the date is converted to local
    ''' time. Card, permission, price group, ticket and usage are copied from the filter.
    ''' </summary>
    Private Shared Function GetRide(ByVal accessEntry As AccessTransaction, ByVal filter As GSDControl.GRideFilter) As GSDControl.GRideView

        Dim item As New GSDControl.GRideView

        If accessEntry Is Nothing Then
            Return Nothing
        End If
        Dim StrLabel As String = GetAccessInfoLabel(accessEntry.AccessInfo)
        If String.IsNullOrEmpty(StrLabel) Then
            Return Nothing
        End If
        item.CardSerialNumber = filter.CardSerialNumber
        item.Location = accessEntry.EnteredAreaName(0).Text
        item.Operation = StrLabel
        item.PermissionId = filter.PermissionId
        item.PriceGroupCode = filter.PriceGroupCode
        item.PriceGroupCompanyCode = filter.PriceGroupCompanyCode
        With item
            item.RideDate = accessEntry.Timestamp.ToLocalTime
            .TicketCode = filter.TicketCode
            .TicketCompanyCode = filter.TicketCompanyCode
            .Usage = filter.Usage
        End With
        Return item
    End Function

    ''' <summary>
    ''' Unknown outcomes give an empty string, as does an empty message from the lookup, and GetRide
    ''' then drops the entry.
    ''' </summary>
    Private Shared Function GetAccessInfoLabel(ByVal info As AccessInfoEnum) As String
        Select Case info
            Case AccessInfoEnum.BLOCKED
                Return GetMessage(MessagesEnum.BLOCKED)
            Case AccessInfoEnum.DENIED
                Return GetMessage(MessagesEnum.DENIED)
            Case AccessInfoEnum.FORCED
                Return GetMessage(MessagesEnum.FORCED)
            Case AccessInfoEnum.FREEPASSAGE
                Return GetMessage(MessagesEnum.FREEPASSAGE)
            Case AccessInfoEnum.GRANTED
                Return GetMessage(MessagesEnum.GRANTED)
            Case AccessInfoEnum.GRANTED_NO_ENTRY
                Return GetMessage(MessagesEnum.GRANTED_NO_ENTRY)
            Case AccessInfoEnum.MANUAL
                Return GetMessage(MessagesEnum.MANUAL)
            Case AccessInfoEnum.OPEN
                Return GetMessage(MessagesEnum.OPEN)
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Labels come from the GMRide message domain, keyed by the codes below.
    ''' </summary>
    Private Shared Function GetMessage(ByVal code As MessagesEnum) As String
        Return GGlobal.MMessage.FindMessage(GGlobal.MessageDomainEnum.GMRide, code)
    End Function

    Private Enum MessagesEnum
        GRANTED
        GRANTED_NO_ENTRY
        DENIED
        BLOCKED
        MANUAL
        OPEN
        FREEPASSAGE
        FORCED
    End Enum

End Class
