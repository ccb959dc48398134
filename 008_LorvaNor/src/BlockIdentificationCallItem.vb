#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class BlockIdentificationCallItem
    Public Property Identification As Identification
    Public Property BlockingReason As BlockingReasonEnum
    Public Property BlockingStartDate As DateTime
    ''' <summary>
    ''' BlockingStartDate is sent only with its Specified flag. BlockingReason has no such flag and
    ''' is always serialized, so an unset reason goes out as the enum's zero value.
    ''' </summary>
    <XmlIgnore()>
    Public Property BlockingStartDateSpecified As Boolean
End Class
