''' <summary>A period between two dates.</summary>
Partial Public Class GBTimePeriod
    Public StartDate As GBDate
    Public EndDate As GBDate

    Public Sub New()
        ' Each date is its own GBDate, starting at the null date Date.MinValue.
        StartDate = New GBDate
        EndDate = New GBDate
    End Sub

    Public Sub New(ByVal StartDate As GBDate, ByVal EndDate As GBDate)
        ' Stores the given objects themselves, so later changes to them show in the period.
        Me.StartDate = StartDate
        Me.EndDate = EndDate
    End Sub
End Class
