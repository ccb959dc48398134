''' <summary>
''' A keyed collection of GBString values (labels by code).
''' </summary>
Public Class GCollectionGBString
    Private ReadOnly Items As New Collection

    Public Sub Add(ByVal Item As GBString, Optional ByVal Key As Object = Nothing, Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
        Items.Add(Item, CStr(Key))
    End Sub

    Public Function ExistItem(ByVal Key As String) As Boolean
        Return Items.Contains(Key)
    End Function

    ''' <summary>The value under Key, or Nothing when there is none.</summary>
    Public Function FindItem(ByVal Key As String) As GBString
        If Items.Contains(Key) Then Return CType(Items(Key), GBString)
        Return Nothing
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property
End Class
