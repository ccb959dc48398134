#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' The contract partner's data that GetContractorData returns: contact, languages, currencies, season,
''' chip types and the access locations of the contractor's system.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor", IncludeInSchema:=True)>
Public Class Contractor
    Public Property Id As String
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Name As LocalizedText()
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Description As LocalizedText()
    Public Property Contact As Contact
    Public Property DefaultLanguageCode As LanguageCodeEnum
    <XmlArrayItem(IsNullable:=False)>
    Public Property Currencies As Currency()
    Public Property Season As Season
    <XmlArrayItem(IsNullable:=False)>
    Public Property ChipTypes As ContractorSystemChipType()
    <XmlArrayItem(IsNullable:=False)>
    Public Property AccessLocations As LocationDescriptor()
End Class
