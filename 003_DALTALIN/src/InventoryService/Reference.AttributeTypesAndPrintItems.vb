' Data classes that XmlSerializer reads and writes as catalog XML: attribute definitions with
' optional bounds, time periods, ticket media, and print-mask layouts built from positioned bitmap
' and text items. No class holds logic. Every property is a field-backed get/set that checks
' nothing, so all behaviour comes from the serializer attributes. Abstract bases name their
' subclasses through XmlInclude, so each concrete object is written with an xsi:type naming it. A
' value property paired with an XmlIgnore'd ...Specified flag is written only while that flag is
' True.
Namespace InventoryService
    
    ''' <summary>
    ''' Carries a start and an end month-day pair as plain strings. The setters keep any text they
    ''' are given, so the XML form depends entirely on what callers assign. Its XML type name is the
    ''' class name, placed in the common catalog data namespace that the attribute types below also
    ''' use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class YearlyTimePeriodSeries
        Inherits TimePeriodSeriesBase
        
        ''' <summary>
        ''' Held as String, not Date, because xs:gMonthDay has no year. The lexical form is
        ''' "--MM-DD", so the first of March is "--03-01".
        ''' </summary>
        Private startMonthAndDayField As String
        
        Private endMonthAndDayField As String
        
        ''' <summary>
        ''' DataType only labels the element's schema type. The string is carried as text, and a
        ''' Nothing value writes no StartMonthAndDay element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="gMonthDay")>  _
        Public Property StartMonthAndDay() As String
            Get
                Return Me.startMonthAndDayField
            End Get
            Set
                Me.startMonthAndDayField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same form as StartMonthAndDay. Nothing here compares the two values, so an end earlier
        ''' in the calendar than the start is kept as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="gMonthDay")>  _
        Public Property EndMonthAndDay() As String
            Get
                Return Me.endMonthAndDayField
            End Get
            Set
                Me.endMonthAndDayField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes a period as a list of weekdays rather than as month-day or date bounds. It shares
    ''' TimePeriodSeriesBase with YearlyTimePeriodSeries, so both can stand wherever that base type
    ''' is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class WeekdayTimePeriodSeries
        Inherits TimePeriodSeriesBase
        
        ''' <summary>
        ''' Order and duplicates are kept exactly as assigned. Nothing reduces the array to a set.
        ''' </summary>
        Private weekdaysField() As DayOfWeekEnum
        
        ''' <summary>
        ''' Written as a Weekdays wrapper with one Weekday child per entry. A Nothing array omits
        ''' the wrapper, while an empty array writes an empty wrapper, so the two cases stay
        ''' distinguishable in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Weekday", IsNullable:=false)>  _
        Public Property Weekdays() As DayOfWeekEnum()
            Get
                Return Me.weekdaysField
            End Get
            Set
                Me.weekdaysField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A concrete interval bounded by two Date values, derived from TimePeriod. Both bounds are
    ''' value types with no Specified flag, so both are always written, even on an object whose
    ''' dates were never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class TimeRange
        Inherits TimePeriod
        
        ''' <summary>
        ''' Defaults to Date.MinValue, so an unset TimeRange writes 0001-01-01T00:00:00 as its
        ''' start. Without a DataType the serializer uses xs:dateTime, and the Kind of the Date
        ''' decides whether a zone suffix is written.
        ''' </summary>
        Private startField As Date
        
        Private endField As Date
        
        Public Property Start() As Date
            Get
                Return Me.startField
            End Get
            Set
                Me.startField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because End is a Visual Basic keyword; the XML element is still
        ''' named End. Nothing checks that End falls on or after Start.
        ''' </summary>
        Public Property [End]() As Date
            Get
                Return Me.endField
            End Get
            Set
                Me.endField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One selectable entry of an EnumAttributeType. It pairs a list of localized display names
    ''' with the AttributeValue that the entry stands for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class EnumAttributeItem
        
        ''' <summary>
        ''' One LocalizedText per language is expected. Nothing here enforces one entry per language
        ''' or rejects duplicates.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private valueField As AttributeValue
        
        ''' <summary>
        ''' The Name wrapper belongs to this class's namespace, but each LocalizedText item is
        ''' written in the common data namespace. A reader matching items by the wrapper's namespace
        ''' would therefore miss them.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing Value writes no Value element, so an item can travel with names only.
        ''' </summary>
        Public Property Value() As AttributeValue
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract root of the attribute type definitions. Its eleven XmlInclude entries tell the
    ''' serializer which subclasses may appear where an AttributeType is declared. Each one is
    ''' written with an xsi:type naming it. A new subclass must be added to this list, or
    ''' serializing it through an AttributeType reference fails with an InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlInclude(GetType(EnumAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(UnsignedLongAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(LongAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(BinaryAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(DateTimeAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(DateAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(StringAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(ImageAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(BooleanAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(DecimalAttributeType)),  _
     System.Xml.Serialization.XmlInclude(GetType(IntAttributeType))>  _
    Public MustInherit Class AttributeType
        
        ''' <summary>
        ''' Plain strings with no format rules. A Nothing Id or Tag simply omits that element.
        ''' </summary>
        Private idField As String
        
        Private tagField As String
        
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' Always written because it has no Specified flag, so an inactive type produces an
        ''' explicit false rather than a missing element.
        ''' </summary>
        Private activeField As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Tag() As String
            Get
                Return Me.tagField
            End Get
            Set
                Me.tagField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As on EnumAttributeItem, the wrapper sits in this class's namespace and each
        ''' LocalizedText item sits in the common data namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The only attribute type that lists its allowed values. The base members describe the type,
    ''' and EnumAttributeItems describes each choice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class EnumAttributeType
        Inherits AttributeType
        
        Private enumAttributeItemsField() As EnumAttributeItem
        
        ''' <summary>
        ''' With no ElementName given, each child element takes the type name EnumAttributeItem. A
        ''' Nothing array omits the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property EnumAttributeItems() As EnumAttributeItem()
            Get
                Return Me.enumAttributeItemsField
            End Get
            Set
                Me.enumAttributeItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds optional inclusive bounds for unsigned 64-bit values, covering 0 to
    ''' 18446744073709551615 as xs:unsignedLong.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class UnsignedLongAttributeType
        Inherits AttributeType
        
        ''' <summary>
        ''' A ULong cannot be Nothing, so a bare 0 could mean either "no bound" or "bound of zero".
        ''' The paired Specified flag is what separates the two.
        ''' </summary>
        Private minIncludedField As ULong
        
        ''' <summary>
        ''' Follows the serializer's Specified convention. If MinIncluded is set to 10 while this
        ''' stays False, no MinIncluded element is written. On reading, the serializer sets the flag
        ''' to True whenever the element is present.
        ''' </summary>
        Private minIncludedFieldSpecified As Boolean
        
        Private maxIncludedField As ULong
        
        Private maxIncludedFieldSpecified As Boolean
        
        Public Property MinIncluded() As ULong
            Get
                Return Me.minIncludedField
            End Get
            Set
                Me.minIncludedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it only steers whether MinIncluded is
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinIncludedSpecified() As Boolean
            Get
                Return Me.minIncludedFieldSpecified
            End Get
            Set
                Me.minIncludedFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with MaxIncludedSpecified in the same way. Nothing compares the bounds, so a
        ''' minimum of 9 with a maximum of 3 is written as given.
        ''' </summary>
        Public Property MaxIncluded() As ULong
            Get
                Return Me.maxIncludedField
            End Get
            Set
                Me.maxIncludedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxIncludedSpecified() As Boolean
            Get
                Return Me.maxIncludedFieldSpecified
            End Get
            Set
                Me.maxIncludedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Signed 64-bit counterpart of UnsignedLongAttributeType, with bounds written as xs:long. Each
    ''' bound appears only while its Specified flag is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class LongAttributeType
        Inherits AttributeType
        
        ''' <summary>
        ''' Defaults to 0 until set. With MinIncludedSpecified False, that 0 never reaches the XML.
        ''' </summary>
        Private minIncludedField As Long
        
        Private minIncludedFieldSpecified As Boolean
        
        Private maxIncludedField As Long
        
        Private maxIncludedFieldSpecified As Boolean
        
        Public Property MinIncluded() As Long
            Get
                Return Me.minIncludedField
            End Get
            Set
                Me.minIncludedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' To write a lower bound, set both MinIncluded and this flag to True. Setting the value
        ''' alone leaves the bound out of the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinIncludedSpecified() As Boolean
            Get
                Return Me.minIncludedFieldSpecified
            End Get
            Set
                Me.minIncludedFieldSpecified = value
            End Set
        End Property
        
        Public Property MaxIncluded() As Long
            Get
                Return Me.maxIncludedField
            End Get
            Set
                Me.maxIncludedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of MinIncludedSpecified, so a definition may carry only an upper bound, only
        ''' a lower bound, both or neither.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxIncludedSpecified() As Boolean
            Get
                Return Me.maxIncludedFieldSpecified
            End Get
            Set
                Me.maxIncludedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members. It differs from its siblings only by the xsi:type it is written with, which
    ''' is enough for a reader to tell the attribute kinds apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class BinaryAttributeType
        Inherits AttributeType
    End Class
    
    ''' <summary>
    ''' Memberless like BinaryAttributeType. Only the xsi:type distinguishes it from
    ''' DateAttributeType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class DateTimeAttributeType
        Inherits AttributeType
    End Class
    
    ''' <summary>
    ''' Memberless. Its identity in the XML comes solely from the xsi:type written for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class DateAttributeType
        Inherits AttributeType
    End Class
    
    ''' <summary>
    ''' The only attribute type carrying a textual rule in place of numeric bounds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class StringAttributeType
        Inherits AttributeType
        
        ''' <summary>
        ''' Stored as an uncompiled string. Nothing here parses or applies it, and a Nothing value
        ''' omits the RegularExpression element.
        ''' </summary>
        Private regularExpressionField As String
        
        Public Property RegularExpression() As String
            Get
                Return Me.regularExpressionField
            End Get
            Set
                Me.regularExpressionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Memberless. It is told apart only by its xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class ImageAttributeType
        Inherits AttributeType
    End Class
    
    ''' <summary>
    ''' Memberless. It is told apart only by its xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class BooleanAttributeType
        Inherits AttributeType
    End Class
    
    ''' <summary>
    ''' Decimal counterpart of the numeric attribute types. Its bounds are written as xs:decimal in
    ''' invariant form, so 2.5 is written as 2.5 whatever the current culture.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class DecimalAttributeType
        Inherits AttributeType
        
        Private minIncludedField As Decimal
        
        ''' <summary>
        ''' Same Specified convention as the other numeric types: a bound is written only while its
        ''' flag is True.
        ''' </summary>
        Private minIncludedFieldSpecified As Boolean
        
        Private maxIncludedField As Decimal
        
        Private maxIncludedFieldSpecified As Boolean
        
        Public Property MinIncluded() As Decimal
            Get
                Return Me.minIncludedField
            End Get
            Set
                Me.minIncludedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinIncludedSpecified() As Boolean
            Get
                Return Me.minIncludedFieldSpecified
            End Get
            Set
                Me.minIncludedFieldSpecified = value
            End Set
        End Property
        
        Public Property MaxIncluded() As Decimal
            Get
                Return Me.maxIncludedField
            End Get
            Set
                Me.maxIncludedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set to True alongside MaxIncluded for the upper bound to reach the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxIncludedSpecified() As Boolean
            Get
                Return Me.maxIncludedFieldSpecified
            End Get
            Set
                Me.maxIncludedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' 32-bit counterpart of LongAttributeType, with bounds from -2147483648 to 2147483647 written
    ''' as xs:int. Each bound is optional through its Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Serializable()>  _
    Public Class IntAttributeType
        Inherits AttributeType
        
        Private minIncludedField As Integer
        
        ''' <summary>
        ''' False until a caller or the serializer sets it, so a new IntAttributeType writes no
        ''' lower bound.
        ''' </summary>
        Private minIncludedFieldSpecified As Boolean
        
        Private maxIncludedField As Integer
        
        Private maxIncludedFieldSpecified As Boolean
        
        Public Property MinIncluded() As Integer
            Get
                Return Me.minIncludedField
            End Get
            Set
                Me.minIncludedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinIncludedSpecified() As Boolean
            Get
                Return Me.minIncludedFieldSpecified
            End Get
            Set
                Me.minIncludedFieldSpecified = value
            End Set
        End Property
        
        Public Property MaxIncluded() As Integer
            Get
                Return Me.maxIncludedField
            End Get
            Set
                Me.maxIncludedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxIncludedSpecified() As Boolean
            Get
                Return Me.maxIncludedFieldSpecified
            End Get
            Set
                Me.maxIncludedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one kind of ticket stock and how it is printed and erased. It sits in the catalog
    ''' data namespace, unlike the attribute types above. Every scalar member is a value type
    ''' without a Specified flag, so each one is always written, defaults included.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TicketMedia
        
        Private idField As String
        
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        Private abbreviationField As String
        
        ''' <summary>
        ''' Holds the enum's zero value until set, and that value is written like any other.
        ''' </summary>
        Private ticketMediaTypeField As TicketMediaTypeEnum
        
        ''' <summary>
        ''' A Decimal with no range check. Any value assigned, negative ones included, is written
        ''' unchanged.
        ''' </summary>
        Private printIntensityField As Decimal
        
        ''' <summary>
        ''' Erasable, EraseIntensity and EraseMode are independent fields. Nothing ties the erase
        ''' settings to Erasable being True.
        ''' </summary>
        Private erasableField As Boolean
        
        Private fanFoldField As Boolean
        
        Private symmetricBarcodeField As Boolean
        
        Private eraseIntensityField As Decimal
        
        Private eraseModeField As TicketEraseModeEnum
        
        Private activeField As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As elsewhere, each LocalizedText item is written in the common data namespace, not in
        ''' this class's namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Abbreviation() As String
            Get
                Return Me.abbreviationField
            End Get
            Set
                Me.abbreviationField = value
            End Set
        End Property
        
        Public Property TicketMediaType() As TicketMediaTypeEnum
            Get
                Return Me.ticketMediaTypeField
            End Get
            Set
                Me.ticketMediaTypeField = value
            End Set
        End Property
        
        Public Property PrintIntensity() As Decimal
            Get
                Return Me.printIntensityField
            End Get
            Set
                Me.printIntensityField = value
            End Set
        End Property
        
        Public Property Erasable() As Boolean
            Get
                Return Me.erasableField
            End Get
            Set
                Me.erasableField = value
            End Set
        End Property
        
        Public Property FanFold() As Boolean
            Get
                Return Me.fanFoldField
            End Get
            Set
                Me.fanFoldField = value
            End Set
        End Property
        
        Public Property SymmetricBarcode() As Boolean
            Get
                Return Me.symmetricBarcodeField
            End Get
            Set
                Me.symmetricBarcodeField = value
            End Set
        End Property
        
        Public Property EraseIntensity() As Decimal
            Get
                Return Me.eraseIntensityField
            End Get
            Set
                Me.eraseIntensityField = value
            End Set
        End Property
        
        Public Property EraseMode() As TicketEraseModeEnum
            Get
                Return Me.eraseModeField
            End Get
            Set
                Me.eraseModeField = value
            End Set
        End Property
        
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for the content a BitmapPrintMaskItem draws. It has no members, so its three
    ''' XmlInclude subclasses each carry all of their own data, and the xsi:type written for each
    ''' object decides which subclass a reader builds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlInclude(GetType(BitmapPrintItemAttributeName)),  _
     System.Xml.Serialization.XmlInclude(GetType(BitmapPrintItemPlaceHolder)),  _
     System.Xml.Serialization.XmlInclude(GetType(BitmapPrintItemFixBitmap))>  _
    Public MustInherit Class BitmapPrintItem
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class BitmapPrintItemAttributeName
        Inherits BitmapPrintItem
        
        ''' <summary>
        ''' A plain key string. Nothing here looks it up or checks that the key exists.
        ''' </summary>
        Private attributeKeyField As String
        
        Public Property AttributeKey() As String
            Get
                Return Me.attributeKeyField
            End Get
            Set
                Me.attributeKeyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class BitmapPrintItemPlaceHolder
        Inherits BitmapPrintItem
        
        ''' <summary>
        ''' The placeholder choice comes from BitmapPlaceHolderEnum and is always written, so an
        ''' unset object writes the enum's zero value.
        ''' </summary>
        Private placeHolderField As BitmapPlaceHolderEnum
        
        Public Property PlaceHolder() As BitmapPlaceHolderEnum
            Get
                Return Me.placeHolderField
            End Get
            Set
                Me.placeHolderField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class BitmapPrintItemFixBitmap
        Inherits BitmapPrintItem
        
        ''' <summary>
        ''' Holds the picture directly. A Nothing value omits the Bitmap element.
        ''' </summary>
        Private bitmapField As Image
        
        Public Property Bitmap() As Image
            Get
                Return Me.bitmapField
            End Get
            Set
                Me.bitmapField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Text styling used by TextPrintMaskItem. Inside InventoryService the name Font refers to this
    ''' class, even where System.Drawing is imported, because types of the enclosing namespace are
    ''' found before imported ones.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class Font
        
        Private nameField As String
        
        ''' <summary>
        ''' A Decimal written in invariant form. Unit is carried alongside it, and nothing converts
        ''' between units.
        ''' </summary>
        Private sizeField As Decimal
        
        ''' <summary>
        ''' Styles travel as a list instead of combined flag bits, so bold plus italic is written as
        ''' two FontStyle children. A Nothing array omits the Style wrapper.
        ''' </summary>
        Private styleField() As FontStyleEnum
        
        Private unitField As GraphicsUnitEnum
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Size() As Decimal
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("FontStyle", IsNullable:=false)>  _
        Public Property Style() As FontStyleEnum()
            Get
                Return Me.styleField
            End Get
            Set
                Me.styleField = value
            End Set
        End Property
        
        Public Property Unit() As GraphicsUnitEnum
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for one piece of text in a TextPrintMaskItem. It holds what every kind shares:
    ''' a format string, an optional condition and extra product ids. Its four XmlInclude subclasses
    ''' supply the text source, and each is written with an xsi:type naming it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlInclude(GetType(TextPrintItemIndicator)),  _
     System.Xml.Serialization.XmlInclude(GetType(TextPrintItemAttributeName)),  _
     System.Xml.Serialization.XmlInclude(GetType(TextPrintItemPlaceHolder)),  _
     System.Xml.Serialization.XmlInclude(GetType(TextPrintItemFixText))>  _
    Public MustInherit Class TextPrintItem
        
        ''' <summary>
        ''' A plain string that nothing here applies or parses. A Nothing value omits the element.
        ''' </summary>
        Private formatStringField As String
        
        ''' <summary>
        ''' Optional through ConditionSpecified. While that flag is False, no Condition element is
        ''' written, and after reading the field holds the enum's zero value.
        ''' </summary>
        Private conditionField As TextPrintItemConditionEnum
        
        Private conditionFieldSpecified As Boolean
        
        Private additionalProductIdsField() As String
        
        Public Property FormatString() As String
            Get
                Return Me.formatStringField
            End Get
            Set
                Me.formatStringField = value
            End Set
        End Property
        
        Public Property Condition() As TextPrintItemConditionEnum
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore'd flag steering whether Condition is written. A reader sets it to True only
        ''' when a Condition element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ConditionSpecified() As Boolean
            Get
                Return Me.conditionFieldSpecified
            End Get
            Set
                Me.conditionFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each id becomes a ProductId child of the AdditionalProductIds wrapper. Order and
        ''' duplicates are kept as given.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ProductId", IsNullable:=false)>  _
        Public Property AdditionalProductIds() As String()
            Get
                Return Me.additionalProductIdsField
            End Get
            Set
                Me.additionalProductIdsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds an indicator type id on top of the shared TextPrintItem members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TextPrintItemIndicator
        Inherits TextPrintItem
        
        Private indicatorTypeIdField As String
        
        Public Property IndicatorTypeId() As String
            Get
                Return Me.indicatorTypeIdField
            End Get
            Set
                Me.indicatorTypeIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses an attribute key as the text source. Nothing here resolves the key.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TextPrintItemAttributeName
        Inherits TextPrintItem
        
        Private attributeKeyField As String
        
        Public Property AttributeKey() As String
            Get
                Return Me.attributeKeyField
            End Get
            Set
                Me.attributeKeyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses a placeholder value as the text source. The value is always written, even when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TextPrintItemPlaceHolder
        Inherits TextPrintItem
        
        Private placeHolderField As TextPlaceHolderEnum
        
        Public Property PlaceHolder() As TextPlaceHolderEnum
            Get
                Return Me.placeHolderField
            End Get
            Set
                Me.placeHolderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries literal text. A Nothing Text omits the element, while an empty string writes an
    ''' empty one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TextPrintItemFixText
        Inherits TextPrintItem
        
        Private textField As String
        
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An RGB triple with no alpha member. Each channel is a Byte written as xs:unsignedByte, so
    ''' the range is 0 to 255, and all three are always written. For example, R 255, G 128, B 0
    ''' writes 255, 128 and 0. Inside InventoryService the name Color means this class, not
    ''' System.Drawing.Color.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class Color
        
        Private rField As Byte
        
        Private gField As Byte
        
        Private bField As Byte
        
        Public Property R() As Byte
            Get
                Return Me.rField
            End Get
            Set
                Me.rField = value
            End Set
        End Property
        
        Public Property G() As Byte
            Get
                Return Me.gField
            End Get
            Set
                Me.gField = value
            End Set
        End Property
        
        Public Property B() As Byte
            Get
                Return Me.bField
            End Get
            Set
                Me.bField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps only a colour, so a PrintMaskItem with a Frame but a Nothing FrameColor writes an
    ''' empty Frame element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class Frame
        
        Private frameColorField As Color
        
        Public Property FrameColor() As Color
            Get
                Return Me.frameColorField
            End Get
            Set
                Me.frameColorField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A pair of Decimal values. PrintMaskItem reuses it for both Location and Size, so nothing but
    ''' the property name tells a position from an extent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class Coordinates
        
        ''' <summary>
        ''' Both values are always written, and nothing restricts their sign.
        ''' </summary>
        Private xField As Decimal
        
        Private yField As Decimal
        
        Public Property X() As Decimal
            Get
                Return Me.xField
            End Get
            Set
                Me.xField = value
            End Set
        End Property
        
        Public Property Y() As Decimal
            Get
                Return Me.yField
            End Get
            Set
                Me.yField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for one region of a print mask: where it sits, how big it is, its rotation, an
    ''' optional frame and its usage. Its two XmlInclude subclasses add either bitmap or text
    ''' content, and each is written with an xsi:type naming it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlInclude(GetType(BitmapPrintMaskItem)),  _
     System.Xml.Serialization.XmlInclude(GetType(TextPrintMaskItem))>  _
    Public MustInherit Class PrintMaskItem
        
        ''' <summary>
        ''' A Nothing Location omits the element, so a reader must allow for a missing position.
        ''' </summary>
        Private locationField As Coordinates
        
        ''' <summary>
        ''' Reuses Coordinates, so X and Y here carry the two extents rather than a point.
        ''' </summary>
        Private sizeField As Coordinates
        
        ''' <summary>
        ''' A Decimal with no normalization, so 0 and 360 are kept as distinct values.
        ''' </summary>
        Private angleField As Decimal
        
        ''' <summary>
        ''' The property is named Frame after its own type, which Visual Basic permits. A Nothing
        ''' value omits the Frame element entirely.
        ''' </summary>
        Private frameField As Frame
        
        ''' <summary>
        ''' Always written, since it has no Specified flag.
        ''' </summary>
        Private usageField As PrintMaskUsageEnum
        
        Public Property Location() As Coordinates
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
            End Set
        End Property
        
        Public Property Size() As Coordinates
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
            End Set
        End Property
        
        Public Property Angle() As Decimal
            Get
                Return Me.angleField
            End Get
            Set
                Me.angleField = value
            End Set
        End Property
        
        Public Property Frame() As Frame
            Get
                Return Me.frameField
            End Get
            Set
                Me.frameField = value
            End Set
        End Property
        
        Public Property Usage() As PrintMaskUsageEnum
            Get
                Return Me.usageField
            End Get
            Set
                Me.usageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mask item showing one bitmap source. Because BitmapPrintItem is declared as the abstract
    ''' base, the child element carries the xsi:type of the concrete subclass, resolved through the
    ''' base's XmlInclude list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class BitmapPrintMaskItem
        Inherits PrintMaskItem
        
        ''' <summary>
        ''' Only one bitmap source fits per mask item. A Nothing value omits the element.
        ''' </summary>
        Private bitmapPrintItemField As BitmapPrintItem
        
        Public Property BitmapPrintItem() As BitmapPrintItem
            Get
                Return Me.bitmapPrintItemField
            End Get
            Set
                Me.bitmapPrintItemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mask item that lays out text. It collects several TextPrintItem pieces and styles them with
    ''' one Font, one colour, two alignments and a set of format flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Serializable()>  _
    Public Class TextPrintMaskItem
        Inherits PrintMaskItem
        
        ''' <summary>
        ''' Each child element takes the base name TextPrintItem with an xsi:type naming the
        ''' subclass, and array order is kept. A Nothing array omits the wrapper.
        ''' </summary>
        Private textPrintItemsField() As TextPrintItem
        
        Private fontField As Font
        
        ''' <summary>
        ''' Separate from the inherited Frame's colour, so the text and its frame can differ.
        ''' </summary>
        Private textColorField As Color
        
        ''' <summary>
        ''' Alignment and LineAlignment share StringAlignmentEnum but are stored and written
        ''' independently.
        ''' </summary>
        Private alignmentField As StringAlignmentEnum
        
        Private lineAlignmentField As StringAlignmentEnum
        
        ''' <summary>
        ''' Flags travel as a list of StringFormatFlag elements rather than one combined bitmask. A
        ''' Nothing array omits the wrapper.
        ''' </summary>
        Private stringFormatFlagsField() As StringFormatFlagEnum
        
        ''' <summary>
        ''' A Decimal always written. Nothing ties it to the Size inherited from PrintMaskItem.
        ''' </summary>
        Private heightField As Decimal
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property TextPrintItems() As TextPrintItem()
            Get
                Return Me.textPrintItemsField
            End Get
            Set
                Me.textPrintItemsField = value
            End Set
        End Property
        
        Public Property Font() As Font
            Get
                Return Me.fontField
            End Get
            Set
                Me.fontField = value
            End Set
        End Property
        
        Public Property TextColor() As Color
            Get
                Return Me.textColorField
            End Get
            Set
                Me.textColorField = value
            End Set
        End Property
        
        Public Property Alignment() As StringAlignmentEnum
            Get
                Return Me.alignmentField
            End Get
            Set
                Me.alignmentField = value
            End Set
        End Property
        
        Public Property LineAlignment() As StringAlignmentEnum
            Get
                Return Me.lineAlignmentField
            End Get
            Set
                Me.lineAlignmentField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("StringFormatFlag", IsNullable:=false)>  _
        Public Property StringFormatFlags() As StringFormatFlagEnum()
            Get
                Return Me.stringFormatFlagsField
            End Get
            Set
                Me.stringFormatFlagsField = value
            End Set
        End Property
        
        Public Property Height() As Decimal
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
    End Class
    
End Namespace
