''' <summary>The sale channel's settings: the web services' credentials, base URL and point of sale.</summary>
Public Class SaleChannelConfig
    ''' <summary>
    ''' Every setting is fixed once the constructor has run; nothing here checks or changes them.
    ''' </summary>
    Public ReadOnly ShortName As String
    Public ReadOnly UserName As String
    Public ReadOnly Password As String
    Public ReadOnly BaseURL As String
    Public ReadOnly EncodeAtReader As Boolean
    Public ReadOnly PointOfSaleName As String
    Public ReadOnly WorkingClient As String
    Public ReadOnly ReadSerialNumberOnly As Boolean

    ''' <summary>
    ''' Copies each argument, in declared order, into the read-only field of the same name.
    ''' </summary>
    Public Sub New(ByVal ShortName As String, ByVal UserName As String, ByVal Password As String, ByVal BaseURL As String, ByVal EncodeAtReader As Boolean, ByVal PointOfSaleName As String, ByVal WorkingClient As String, ByVal ReadSerialNumberOnly As Boolean)
        Me.ShortName = ShortName
        Me.UserName = UserName
        Me.Password = Password
        Me.BaseURL = BaseURL
        Me.EncodeAtReader = EncodeAtReader
        Me.PointOfSaleName = PointOfSaleName
        Me.WorkingClient = WorkingClient
        Me.ReadSerialNumberOnly = ReadSerialNumberOnly
    End Sub
End Class
