' Member of the generated ContactService message type that 004_GarsaRen's connection test sets.
Option Strict Off
Option Explicit On

Namespace ContactService
    Partial Public Class GetContactsRequest
        Public Property ContactSearchCriteria() As ContactSearchCriteria
    End Class
End Namespace
