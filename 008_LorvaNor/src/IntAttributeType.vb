' Int32 attribute kind with optional inclusive bounds; a bound whose Specified flag is false is
' left out of the XML, so its default 0 is not taken as a real limit.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class IntAttributeType
    Inherits AttributeType

    ''' <remarks/>
    Public Property MinIncluded As Int32
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MinIncludedSpecified As Boolean

    ''' <remarks/>
    Public Property MaxIncluded As Int32
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MaxIncludedSpecified As Boolean
End Class
