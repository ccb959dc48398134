' UInt64 attribute kind with inclusive bounds. Because 0 is a valid lower limit, only
' MinIncludedSpecified and MaxIncludedSpecified distinguish an absent bound from a real one, and
' bounds without the flag are not written.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class UnsignedLongAttributeType
    Inherits AttributeType

    ''' <remarks/>
    Public Property MinIncluded As UInt64
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MinIncludedSpecified As Boolean

    ''' <remarks/>
    Public Property MaxIncluded As UInt64
    ''' <remarks/>
    <XmlIgnore()>
    Public Property MaxIncludedSpecified As Boolean
End Class
