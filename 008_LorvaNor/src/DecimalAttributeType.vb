' Decimal attribute kind with optional inclusive bounds: each bound is written only when its
' Specified flag is true, and XmlSerializer sets that flag when the element is read.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class DecimalAttributeType
    Inherits AttributeType

    ''' <remarks/>
    Public Property MinIncluded As Decimal
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MinIncludedSpecified As Boolean

    ''' <remarks/>
    Public Property MaxIncluded As Decimal
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MaxIncludedSpecified As Boolean
End Class
