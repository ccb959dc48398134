''' <summary>
''' The global state of the access-control library: the settings shared by the providers.
''' </summary>
Public Class GGSDControl
    Public CommonConfig As New GSDCommonConfig
End Class
