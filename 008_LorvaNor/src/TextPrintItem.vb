' Abstract base for text content on a mask, with a format string and a condition that is written
' only while ConditionSpecified is true. The three XmlInclude subclasses supply the text from a
' key, a placeholder or a fixed string.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
<XmlInclude(GetType(TextPrintItemAttributeName))>
<XmlInclude(GetType(TextPrintItemPlaceHolder))>
<XmlInclude(GetType(TextPrintItemFixText))>
Public MustInherit Class TextPrintItem
    ''' <remarks/>
    Public Property FormatString As String

    ''' <remarks/>
    Public Property Condition As TextPrintItemConditionEnum

    ''' <remarks/>
    <XmlIgnore()>
    Public Property ConditionSpecified As Boolean
End Class
