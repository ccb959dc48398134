''' <summary>A client of the main data base's Client table.</summary>
Partial Public Class GClient
    ''' <summary>
    ''' Every field is made with New, so a new client's wrappers are never Nothing, and callers set
    ''' their values rather than replace them.
    ''' </summary>
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Name As New GBasic.GBString
    Public SurName As New GBasic.GBString
    Public BirthDate As New GBasic.GBDate
    Public Address1 As New GBasic.GBString
    Public Address2 As New GBasic.GBString
    Public Address3 As New GBasic.GBString
    Public Address4 As New GBasic.GBString
    Public PostCode As New GBasic.GBString
    Public Town As New GBasic.GBString
    ''' <summary>
    ''' The four _ListCode fields hold codes, not text; GCConfig's InfoList fields name the
    ''' information lists the client labels come from.
    ''' </summary>
    Public Country_ListCode As New GBasic.GBString
    Public Nationality_ListCode As New GBasic.GBString
    Public Identity_ListCode As New GBasic.GBString
    Public Heading_ListCode As New GBasic.GBString
    Public TelephonNumber As New GBasic.GBString
    Public MobilNumber As New GBasic.GBString
    Public FaxNumber As New GBasic.GBString
    Public Mail As New GBasic.GBString
    Public Comment As New GBasic.GBString
End Class
