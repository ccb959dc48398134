''' <summary>
''' Holds a notifications query's result, Undefined until set, and its notifications, none by
''' default.
''' </summary>
Public Class GetNotificationsAnswer
    Public Result As GetNotificationsResult = GetNotificationsResult.Undefined
    Public Notifications As GNotification() = {}
End Class
