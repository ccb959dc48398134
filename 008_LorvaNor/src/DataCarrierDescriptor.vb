#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' An Identification subtype that names a data carrier by chip id, serial number and manufacturer
''' instead of a code.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class DataCarrierDescriptor
    Inherits Identification
    Public Property ChipId As String
    Public Property SerialNumber As String
    Public Property Manufacturer As String
End Class
