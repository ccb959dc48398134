Partial Public Class GGBasic
    ''' <summary>The season chosen instead of the current one; empty for the current season.</summary>
    Public ActiveSeasonCode As String = ""
    Private LastInternalRef As Double

    Public Function IsSeasonCurrent() As Boolean
        Return ActiveSeasonCode = ""
    End Function

    Public Function MakeDirectory(ByVal Folder As String) As Boolean
        System.IO.Directory.CreateDirectory(Folder)
        Return True
    End Function

    Public Function ExistColItem(ByVal Col As Collection, ByVal Key As String) As Boolean
        Return Col.Contains(Key)
    End Function

    ''' <summary>
    ''' A new reference, unique in this program and growing: the time to the millisecond
    ''' (yyMMddHHmmssfff: fifteen digits, which a Double and its CStr hold exactly), raised by one
    ''' when that was already given.
    ''' </summary>
    Public Function InternalRef() As Double
        Dim Ref As Double = CDbl(Now.ToString("yyMMddHHmmssfff"))
        If Ref <= LastInternalRef Then Ref = LastInternalRef + 1
        LastInternalRef = Ref
        Return Ref
    End Function
End Class
