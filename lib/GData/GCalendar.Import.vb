''' <summary>The members of GCalendar that the catalogue importer (004) uses: its kind, label, external reference, add.</summary>
Partial Public Class GCalendar
    Public ExternalRef As New GBasic.GBString
    Public Label As New GBasic.GBString

    ''' <summary>The calendar's kind (its Type).</summary>
    Public Property [CType]() As GDeclaration.ECalendarType
        Get
            Return CType(Type, GDeclaration.ECalendarType)
        End Get
        Set(ByVal value As GDeclaration.ECalendarType)
            Type = value
        End Set
    End Property

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("Calendar", Me, True)
    End Function
End Class
