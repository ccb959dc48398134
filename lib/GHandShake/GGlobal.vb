Imports System.Globalization
Imports System.Net
Imports System.Web.Script.Serialization

''' <summary>
''' Shared helpers of the HS2 client: the protocol's enums, the carrier's UTID and coding, the
''' server alive check, and the JSON reading and writing that the record classes share. A request
''' is one JSON object sent by HTTP POST to http://server:port/; the alive check is GET /alive.
''' </summary>
Public Class GGlobal
    Public Enum EACHS2Action
        add
        remove
    End Enum

    Public Enum EACHS2BlockingReason
        other
        canceled
    End Enum

    Public Enum EACHS2BlockingType
        permission
        carrier
    End Enum

    Public Enum EACHS2InquiryOption
        None
        unused
    End Enum

    Public Enum EACHS2InquiryType
        permission
        transaction
        permissionusage
    End Enum

    Public Enum EACHS2TransactionStatus
        Accepted
        Rejected
    End Enum

    Public Enum EACHS2Coding
        QRCode
        Barcode
        RFID
    End Enum

    Friend Const DateFormat As String = "yyyy-MM-ddTHH:mm:ss"

    ''' <summary>The unique ticket id of a carrier: "chip-serial".</summary>
    Public Shared Function MakeUTID(ByVal ChipID As Object, ByVal SerialNumber As Object) As String
        Return CStr(ChipID) & "-" & CStr(SerialNumber)
    End Function

    ''' <summary>Chip 0 is a printed code without a chip (barcode); any other chip is read by radio.</summary>
    Public Shared Function MakeCoding(ByVal ChipID As Object) As EACHS2Coding
        If CInt(ChipID) = 0 Then Return EACHS2Coding.Barcode
        Return EACHS2Coding.RFID
    End Function

    Public Shared Function IsAlive(ByVal Host As String, ByVal Port As Integer) As GResponseView
        Dim res As New GResponseView
        res.StrSend = "GET /alive"
        Try
            Using wc As New WebClient
                res.StrResponse = wc.DownloadString("http://" & Host & ":" & Port & "/alive")
            End Using
            res.Read(res.StrResponse)
        Catch ex As Exception
            res.SetError(-1, ex)
        End Try
        Return res
    End Function

    Friend Shared ReadOnly Serializer As New JavaScriptSerializer With {.MaxJsonLength = Integer.MaxValue}

    Friend Shared Function DateToJson(ByVal d As GBDate) As Object
        If d Is Nothing OrElse d.DateTimeIsNull() Then Return Nothing
        Return d.Value.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function

    Friend Shared Sub DateFromJson(ByVal o As Object, ByVal d As GBDate)
        If o IsNot Nothing Then d.Value = Date.ParseExact(CStr(o), DateFormat, CultureInfo.InvariantCulture)
    End Sub

    Friend Shared Function Item(ByVal dict As Dictionary(Of String, Object), ByVal key As String) As Object
        Dim o As Object = Nothing
        If dict IsNot Nothing Then dict.TryGetValue(key, o)
        Return o
    End Function

    Friend Shared Function Items(ByVal dict As Dictionary(Of String, Object), ByVal key As String) As IEnumerable(Of Dictionary(Of String, Object))
        Dim o As Object = Item(dict, key)
        If o Is Nothing Then Return New List(Of Dictionary(Of String, Object))
        Return CType(o, IEnumerable).Cast(Of Dictionary(Of String, Object))()
    End Function
End Class
