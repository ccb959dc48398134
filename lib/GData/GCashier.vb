''' <summary>
''' The user working at a cash desk, with the mail address that alerts go to.
''' </summary>
Public Class GCashier
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Mail As New GBasic.GBString

    ''' <summary>
    ''' When a cashier is mailed after a run; stored as its integer value. Success and Failed are
    ''' the spellings of IfAllOK and IfHasWarning used for rides.
    ''' </summary>
    Public Enum EMailAdvertType
        AllTime = 1
        IfAllOK = 2
        Success = 2
        IfHasWarning = 3
        Failed = 3
    End Enum
End Class
