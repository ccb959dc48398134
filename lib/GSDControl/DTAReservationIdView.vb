''' <summary>
''' A reservation id of the access-control system.
''' </summary>
Public Class DTAReservationIdView
End Class
