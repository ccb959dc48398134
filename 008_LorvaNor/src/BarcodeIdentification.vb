#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class BarcodeIdentification
    Inherits Identification
    Public Property Code As String
    ''' <summary>
    ''' Symbology tells the reader how Code is encoded. The example client always sends Code_39.
    ''' </summary>
    Public Property Symbology As BarcodeSymbologyEnum
End Class
