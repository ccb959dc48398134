' Int64 counterpart of IntAttributeType: MinIncluded and MaxIncluded are emitted only while their
' Specified flags are true, and the serializer fills in those flags on deserialization.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class LongAttributeType
    Inherits AttributeType

    ''' <remarks/>
    Public Property MinIncluded As Int64
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MinIncludedSpecified As Boolean

    ''' <remarks/>
    Public Property MaxIncluded As Int64
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MaxIncludedSpecified As Boolean
End Class
