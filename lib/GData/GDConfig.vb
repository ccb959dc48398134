''' <summary>
''' Settings of the data library: EndDate is the date format a printed validity end date takes
''' when its field gives none ([Print] EndDate of INI\GData.ini).
''' </summary>
Public Class GDConfig
    Public EndDate As New GBasic.GBString
End Class
