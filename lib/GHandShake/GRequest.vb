Imports System.Net
Imports System.Text

''' <summary>
''' One request to the HS2 server from an issuer to a receiver: blacklist and whitelist records to
''' apply and inquiries to answer. Send posts it as JSON and reads the answer.
''' </summary>
Public Class GRequest
    Private ReadOnly IssuerID As String
    Private ReadOnly ReceiverID As String
    ''' <summary>
    ''' Records are converted to JSON dictionaries when they are added. Changing a record object
    ''' after adding it does not change what Send posts.
    ''' </summary>
    Private ReadOnly colBlacklist As New List(Of Dictionary(Of String, Object))
    Private ReadOnly colWhitelist As New List(Of Dictionary(Of String, Object))
    Private ReadOnly colInquiries As New List(Of Dictionary(Of String, Object))

    Public Sub New(ByVal IssuerID As String, ByVal ReceiverID As String)
        Me.IssuerID = IssuerID
        Me.ReceiverID = ReceiverID
    End Sub

    Public Sub AddBlacklistRecord(ByVal Rec As GBlackListRecord)
        colBlacklist.Add(Rec.ToJson())
    End Sub

    Public Sub AddWhitelistRecord(ByVal Rec As GWhiteListRecord)
        colWhitelist.Add(Rec.ToJson())
    End Sub

    Public Sub AddInquiryPermissions(ByVal Coding As GGlobal.EACHS2Coding, ByVal UTID As String, ByVal Opt As GGlobal.EACHS2InquiryOption)
        AddInquiry(GGlobal.EACHS2InquiryType.permission, Coding, UTID, Opt)
    End Sub

    ''' <summary>A Nothing date leaves that side of the window open; a Nothing UPId asks for every permission.</summary>
    Public Sub AddInquiryTransactions(ByVal Coding As GGlobal.EACHS2Coding, ByVal UTID As String, ByVal Opt As GGlobal.EACHS2InquiryOption, ByVal FromDate As GBDate, ByVal ToDate As GBDate, ByVal UPId As String)
        ' AddInquiry has already placed this dictionary in colInquiries. The keys set here
        ' therefore go out with that same inquiry. A Nothing date is written as a null "from" or
        ' "to".
        Dim d As Dictionary(Of String, Object) = AddInquiry(GGlobal.EACHS2InquiryType.transaction, Coding, UTID, Opt)
        d("from") = GGlobal.DateToJson(FromDate)
        d("to") = GGlobal.DateToJson(ToDate)
        d("upid") = UPId
    End Sub

    Public Sub AddInquiryPermissionUsage(ByVal Coding As GGlobal.EACHS2Coding, ByVal UTID As String, ByVal UPId As String, ByVal Opt As GGlobal.EACHS2InquiryOption)
        ' Adds "upid" to the dictionary AddInquiry returned, which is already queued in
        ' colInquiries.
        AddInquiry(GGlobal.EACHS2InquiryType.permissionusage, Coding, UTID, Opt)("upid") = UPId
    End Sub

    Private Function AddInquiry(ByVal InquiryType As GGlobal.EACHS2InquiryType, ByVal Coding As GGlobal.EACHS2Coding, ByVal UTID As String, ByVal Opt As GGlobal.EACHS2InquiryOption) As Dictionary(Of String, Object)
        ' Enums are sent by their member names. For example, a permission inquiry on a chip
        ' carrier sends type "permission", coding "RFID" and option "None".
        Dim d As New Dictionary(Of String, Object) From {{"type", InquiryType.ToString()}, {"coding", Coding.ToString()}, {"utid", UTID}, {"option", Opt.ToString()}}
        colInquiries.Add(d)
        Return d
    End Function

    Public Function Send(ByVal Config As GConfig) As GResponseView
        Dim res As New GResponseView
        ' The body has one object with issuer, receiver and the three lists. Empty lists are still
        ' sent as empty arrays.
        res.StrSend = GGlobal.Serializer.Serialize(New Dictionary(Of String, Object) From {
            {"issuer", IssuerID}, {"receiver", ReceiverID}, {"blacklist", colBlacklist}, {"whitelist", colWhitelist}, {"inquiries", colInquiries}})
        Try
            Using wc As New WebClient
                ' Sets UTF-8 so that non-ASCII text, such as blacklist messages, is encoded
                ' consistently with the JSON content type.
                wc.Encoding = Encoding.UTF8
                wc.Headers(HttpRequestHeader.ContentType) = "application/json"
                res.StrResponse = wc.UploadString("http://" & Config.HS2ServerName.Value & ":" & Config.HS2ServerPort & "/", res.StrSend)
            End Using
            ' Read sets Status OK and the answers, or takes the error number and message returned
            ' by the server. A body that isn't valid JSON throws here and falls into the Catch.
            res.Read(res.StrResponse)
        Catch ex As Exception
            ' Network failures and parse failures are reported through res with number -1 and the
            ' exception's message, rather than raised to the caller.
            res.SetError(-1, ex)
        End Try
        Return res
    End Function
End Class
