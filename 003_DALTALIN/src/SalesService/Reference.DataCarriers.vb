' Holds plain data classes that XmlSerializer writes to and reads from the sales service's XML
' messages: an order, a data carrier with MagnetLayer, RFCardLayer and BarcodeLayer layers, and
' request and response bodies for contact updates, data carrier return checks, returns and order
' creation. Every property only stores and returns its field, with no validation, so the
' attributes alone set the XML shape. Optional value-type members pair with an XmlIgnore'd
' Specified flag that decides whether the element is written. Request objects nest the other
' classes: CheckDataCarrierReturnRequest carries a DataCarrier, CreateOrderRequest an Order, and
' the two return requests carry lists of Identification or CheckedIdentification.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' Order is the payload of CreateOrderRequest. Setters accept anything, including null strings,
    ''' null arrays and null nested objects such as TotalPrice or Seller. XmlSerializer leaves null
    ''' reference members out of the output, so a caller that needs one of them present in the
    ''' message must assign it before serializing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class Order
        
        Private idField As String
        
        ''' <summary>
        ''' Has no Specified companion, so the Date element is always written. An Order whose Date
        ''' was never set serializes DateTime.MinValue (0001-01-01T00:00:00) rather than omitting
        ''' the element.
        ''' </summary>
        Private dateField As Date
        
        Private systemDateField As Date
        
        ''' <summary>
        ''' XmlSerializer ties this flag to systemDateField through the &lt;Name&gt;Specified naming
        ''' rule. While it is False, SystemDate is left out of the XML even if the field holds a
        ''' value. On reading, it becomes True only when a SystemDate element was present.
        ''' </summary>
        Private systemDateFieldSpecified As Boolean
        
        Private contactIdField As String
        
        Private totalPriceField As Price
        
        Private paymentTransactionCodeField As String
        
        Private voucherNumberField As String
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' Arrays are kept by reference: the getter returns this same array, so changing an element
        ''' through OrderItems changes the order itself without going through the setter.
        ''' </summary>
        Private orderItemsField() As OrderItem
        
        Private attributesField() As Attribute
        
        Private deliveryModeField As DeliveryModeEnum
        
        Private deliveryModeFieldSpecified As Boolean
        
        Private sellerField As Seller
        
        ''' <summary>
        ''' A Boolean cannot be null, so without the paired flag a written False and a missing
        ''' element would look the same. Example: IsCreatedAsReservation = False with the flag True
        ''' writes the element with value false; with the flag False, no element is written at all.
        ''' </summary>
        Private isCreatedAsReservationField As Boolean
        
        Private isCreatedAsReservationFieldSpecified As Boolean
        
        Private contractIdField As String
        
        ''' <summary>
        ''' Integer value defaults to 0. Because VersionSpecified gates it, an unset Version is
        ''' omitted from the XML rather than sent as 0.
        ''' </summary>
        Private versionField As Integer
        
        Private versionFieldSpecified As Boolean
        
        Private shiftIdField As String
        
        Private taxJurisdictionField As CountryCodeEnum
        
        Private taxJurisdictionFieldSpecified As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because Date is a Visual Basic keyword. XmlSerializer still names
        ''' the element Date, since it uses the property name without the brackets.
        ''' </summary>
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Excluded from the XML itself by XmlIgnore; it acts only as the switch for SystemDate.
        ''' Setting SystemDate alone is not enough: a caller must also set this to True, or the
        ''' value is silently dropped on output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SystemDateSpecified() As Boolean
            Get
                Return Me.systemDateFieldSpecified
            End Get
            Set
                Me.systemDateFieldSpecified = value
            End Set
        End Property
        
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        Public Property TotalPrice() As Price
            Get
                Return Me.totalPriceField
            End Get
            Set
                Me.totalPriceField = value
            End Set
        End Property
        
        Public Property PaymentTransactionCode() As String
            Get
                Return Me.paymentTransactionCodeField
            End Get
            Set
                Me.paymentTransactionCodeField = value
            End Set
        End Property
        
        Public Property VoucherNumber() As String
            Get
                Return Me.voucherNumberField
            End Get
            Set
                Me.voucherNumberField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes as one OrderItems wrapper element with one child per item. Because IsNullable
        ''' is false, null entries inside the array are skipped instead of being written as nil
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderItems() As OrderItem()
            Get
                Return Me.orderItemsField
            End Get
            Set
                Me.orderItemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Item elements of this array are qualified with a different XML namespace from Order's
        ''' own. Changing this namespace breaks matching on read: items in the old namespace would
        ''' no longer be recognised as attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        Public Property DeliveryMode() As DeliveryModeEnum
            Get
                Return Me.deliveryModeField
            End Get
            Set
                Me.deliveryModeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Governs whether DeliveryMode is written. An enum field always holds some value, even if
        ''' that is only its default, so this flag is the only way to send no delivery mode at all.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeliveryModeSpecified() As Boolean
            Get
                Return Me.deliveryModeFieldSpecified
            End Get
            Set
                Me.deliveryModeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property shares its name with its type Seller; Visual Basic allows this, and the
        ''' element is named Seller.
        ''' </summary>
        Public Property Seller() As Seller
            Get
                Return Me.sellerField
            End Get
            Set
                Me.sellerField = value
            End Set
        End Property
        
        Public Property IsCreatedAsReservation() As Boolean
            Get
                Return Me.isCreatedAsReservationField
            End Get
            Set
                Me.isCreatedAsReservationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this True together with IsCreatedAsReservation whenever the flag value must reach
        ''' the service, including when that value is False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IsCreatedAsReservationSpecified() As Boolean
            Get
                Return Me.isCreatedAsReservationFieldSpecified
            End Get
            Set
                Me.isCreatedAsReservationFieldSpecified = value
            End Set
        End Property
        
        Public Property ContractId() As String
            Get
                Return Me.contractIdField
            End Get
            Set
                Me.contractIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Version is sent only while VersionSpecified is True. After a read, the flag tells
        ''' whether the incoming message carried a version, because an absent element leaves the
        ''' value at 0.
        ''' </summary>
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VersionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
        
        Public Property ShiftId() As String
            Get
                Return Me.shiftIdField
            End Get
            Set
                Me.shiftIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' TaxJurisdiction uses the CountryCodeEnum type, which is also used by both return
        ''' requests. Each class keeps its own Specified flag.
        ''' </summary>
        Public Property TaxJurisdiction() As CountryCodeEnum
            Get
                Return Me.taxJurisdictionField
            End Get
            Set
                Me.taxJurisdictionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same optional-element switch as the other Specified properties: False omits
        ''' TaxJurisdiction from the output, and a read sets it True only if the element was
        ''' present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxJurisdictionSpecified() As Boolean
            Get
                Return Me.taxJurisdictionFieldSpecified
            End Get
            Set
                Me.taxJurisdictionFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a CheckId string with an Identification. ReturnCheckedDataCarriersRequest sends a list
    ''' of these, while ReturnDataCarriersRequest sends bare Identification elements instead. The
    ''' type sits in a different XML namespace from Order and the message classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class CheckedIdentification
        
        Private checkIdField As String
        
        Private identificationField As Identification
        
        Public Property CheckId() As String
            Get
                Return Me.checkIdField
            End Get
            Set
                Me.checkIdField = value
            End Set
        End Property
        
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single ExecutionId string. Both return responses carry one of these next to OrderId
    ''' and ConfirmationNumber, and a null token is simply omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class AsynchronousExecutionToken
        
        Private executionIdField As String
        
        Public Property ExecutionId() As String
            Get
                Return Me.executionIdField
            End Get
            Set
                Me.executionIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one track of a MagnetLayer. The numeric members are ULong, which covers 0 through
    ''' 18446744073709551615 and cannot hold negative values. CodingType and TrackNumber have no
    ''' Specified flag, so they are always written, as 0 when never set; only TrackDensity is
    ''' optional.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class MagnetTrack
        
        Private codingTypeField As ULong
        
        Private trackNumberField As ULong
        
        Private trackDensityField As ULong
        
        ''' <summary>
        ''' While False, TrackDensity is omitted even if trackDensityField is non-zero. After a
        ''' read, it distinguishes an absent density from an explicit 0.
        ''' </summary>
        Private trackDensityFieldSpecified As Boolean
        
        Private dataField() As Byte
        
        Public Property CodingType() As ULong
            Get
                Return Me.codingTypeField
            End Get
            Set
                Me.codingTypeField = value
            End Set
        End Property
        
        Public Property TrackNumber() As ULong
            Get
                Return Me.trackNumberField
            End Get
            Set
                Me.trackNumberField = value
            End Set
        End Property
        
        Public Property TrackDensity() As ULong
            Get
                Return Me.trackDensityField
            End Get
            Set
                Me.trackDensityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TrackDensitySpecified() As Boolean
            Get
                Return Me.trackDensityFieldSpecified
            End Get
            Set
                Me.trackDensityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The byte array travels as base64 text inside the Data element. A null array is left out,
        ''' while an empty array is written as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Places one barcode on a BarcodeLayer. XPosition, YPosition and BarcodeSymbology are always
    ''' written. Height, Direction and Side each depend on their own Specified flag, so any mix of
    ''' the three can be sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class BarcodeBlock
        
        Private barcodeSymbologyField As BarcodeSymbologyEnum
        
        ''' <summary>
        ''' The positions have no Specified flags, so an unset position is sent as 0 rather than
        ''' left out; callers must assign both coordinates explicitly.
        ''' </summary>
        Private xPositionField As ULong
        
        Private yPositionField As ULong
        
        Private heightField As ULong
        
        ''' <summary>
        ''' Height is written only when this flag is True, which lets a message carry no height
        ''' instead of a height of 0.
        ''' </summary>
        Private heightFieldSpecified As Boolean
        
        Private directionField As BarcodeDirectionEnum
        
        Private directionFieldSpecified As Boolean
        
        ''' <summary>
        ''' Side shares the rule of Height and Direction. Its flag is independent of theirs, so
        ''' setting one flag does not make the other members appear.
        ''' </summary>
        Private sideField As TicketSideEnum
        
        Private sideFieldSpecified As Boolean
        
        Private dataField() As Byte
        
        Public Property BarcodeSymbology() As BarcodeSymbologyEnum
            Get
                Return Me.barcodeSymbologyField
            End Get
            Set
                Me.barcodeSymbologyField = value
            End Set
        End Property
        
        Public Property XPosition() As ULong
            Get
                Return Me.xPositionField
            End Get
            Set
                Me.xPositionField = value
            End Set
        End Property
        
        Public Property YPosition() As ULong
            Get
                Return Me.yPositionField
            End Get
            Set
                Me.yPositionField = value
            End Set
        End Property
        
        Public Property Height() As ULong
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HeightSpecified() As Boolean
            Get
                Return Me.heightFieldSpecified
            End Get
            Set
                Me.heightFieldSpecified = value
            End Set
        End Property
        
        Public Property Direction() As BarcodeDirectionEnum
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DirectionSpecified() As Boolean
            Get
                Return Me.directionFieldSpecified
            End Get
            Set
                Me.directionFieldSpecified = value
            End Set
        End Property
        
        Public Property Side() As TicketSideEnum
            Get
                Return Me.sideField
            End Get
            Set
                Me.sideField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SideSpecified() As Boolean
            Get
                Return Me.sideFieldSpecified
            End Get
            Set
                Me.sideFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the barcode's payload bytes, encoded as base64Binary in the same way as
        ''' MagnetTrack.Data.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base of the three layer kinds. Being MustInherit, it cannot be instantiated, so every entry
    ''' of DataCarrier.Layers must be a MagnetLayer, RFCardLayer or BarcodeLayer. The XmlInclude
    ''' attributes register these subtypes with XmlSerializer, which writes an xsi:type naming the
    ''' subtype and uses it on read to pick the class. A new subtype needs its own XmlInclude here,
    ''' or serializing it fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MagnetLayer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RFCardLayer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeLayer))>  _
    Public MustInherit Class Layer
        
        ''' <summary>
        ''' LayerAction has no Specified flag and lives on the base class, so every layer of any
        ''' kind always writes a LayerAction element.
        ''' </summary>
        Private layerActionField As LayerActionEnum
        
        Public Property LayerAction() As LayerActionEnum
            Get
                Return Me.layerActionField
            End Get
            Set
                Me.layerActionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Layer subtype that holds magnetic tracks. It adds only the Tracks array to the inherited
    ''' LayerAction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class MagnetLayer
        Inherits Layer
        
        Private tracksField() As MagnetTrack
        
        ''' <summary>
        ''' Tracks are written inside a Tracks wrapper, one child element per MagnetTrack; null
        ''' entries are dropped because IsNullable is false.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Tracks() As MagnetTrack()
            Get
                Return Me.tracksField
            End Get
            Set
                Me.tracksField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Layer subtype with the largest set of members. Three byte arrays (Data, VarData and
    ''' ShadowData) each come with a Short bit count. Only the counts for VarData and ShadowData are
    ''' optional; DataBitCount, the ULong numbers, ExpiryDate, Invalidated and DataContainsDateInfo
    ''' are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class RFCardLayer
        Inherits Layer
        
        Private layerNumberField As ULong
        
        Private applicationNumberField As ULong
        
        Private companyNumberField As ULong
        
        ''' <summary>
        ''' Stored as a full Date, but the ExpiryDate property serializes it with the XML date type,
        ''' so only the calendar day is sent.
        ''' </summary>
        Private expiryDateField As Date
        
        ''' <summary>
        ''' Always serialized, so an RFCardLayer built without setting Invalidated reports false
        ''' rather than leaving the state unstated.
        ''' </summary>
        Private invalidatedField As Boolean
        
        Private dataField() As Byte
        
        ''' <summary>
        ''' A Short holds values from -32768 to 32767. With no Specified flag, an unset DataBitCount
        ''' is sent as 0 even when Data contains bytes.
        ''' </summary>
        Private dataBitCountField As Short
        
        Private varDataField() As Byte
        
        Private varDataBitCountField As Short
        
        Private varDataBitCountFieldSpecified As Boolean
        
        Private shadowDataField() As Byte
        
        Private shadowDataBitCountField As Short
        
        Private shadowDataBitCountFieldSpecified As Boolean
        
        Private dataContainsDateInfoField As Boolean
        
        Public Property LayerNumber() As ULong
            Get
                Return Me.layerNumberField
            End Get
            Set
                Me.layerNumberField = value
            End Set
        End Property
        
        Public Property ApplicationNumber() As ULong
            Get
                Return Me.applicationNumberField
            End Get
            Set
                Me.applicationNumberField = value
            End Set
        End Property
        
        Public Property CompanyNumber() As ULong
            Get
                Return Me.companyNumberField
            End Get
            Set
                Me.companyNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" drops the time of day. Example: an ExpiryDate holding 14:30 on a given
        ''' day is written as just that day, and after a read the time part is midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ExpiryDate() As Date
            Get
                Return Me.expiryDateField
            End Get
            Set
                Me.expiryDateField = value
            End Set
        End Property
        
        Public Property Invalidated() As Boolean
            Get
                Return Me.invalidatedField
            End Get
            Set
                Me.invalidatedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Carried as base64Binary; the size of this array and DataBitCount are separate members
        ''' that the code does not cross-check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
        
        Public Property DataBitCount() As Short
            Get
                Return Me.dataBitCountField
            End Get
            Set
                Me.dataBitCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property VarData() As Byte()
            Get
                Return Me.varDataField
            End Get
            Set
                Me.varDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' VarDataBitCount is sent only while VarDataBitCountSpecified is True, whereas VarData
        ''' itself is omitted only when it is null.
        ''' </summary>
        Public Property VarDataBitCount() As Short
            Get
                Return Me.varDataBitCountField
            End Get
            Set
                Me.varDataBitCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates VarDataBitCount alone. It has no effect on whether VarData is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VarDataBitCountSpecified() As Boolean
            Get
                Return Me.varDataBitCountFieldSpecified
            End Get
            Set
                Me.varDataBitCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' ShadowData follows the same pattern as VarData: a base64Binary array left out when null,
        ''' with an optional bit count gated by ShadowDataBitCountSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property ShadowData() As Byte()
            Get
                Return Me.shadowDataField
            End Get
            Set
                Me.shadowDataField = value
            End Set
        End Property
        
        Public Property ShadowDataBitCount() As Short
            Get
                Return Me.shadowDataBitCountField
            End Get
            Set
                Me.shadowDataBitCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When False, ShadowDataBitCount is omitted; on a read it tells an absent count from a
        ''' count of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShadowDataBitCountSpecified() As Boolean
            Get
                Return Me.shadowDataBitCountFieldSpecified
            End Get
            Set
                Me.shadowDataBitCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written. Like the other Booleans without a flag, it reads as false when the
        ''' element is absent.
        ''' </summary>
        Public Property DataContainsDateInfo() As Boolean
            Get
                Return Me.dataContainsDateInfoField
            End Get
            Set
                Me.dataContainsDateInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Layer subtype that holds barcode blocks; it adds only the Blocks array to the inherited
    ''' LayerAction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class BarcodeLayer
        Inherits Layer
        
        Private blocksField() As BarcodeBlock
        
        ''' <summary>
        ''' Blocks serialize inside a Blocks wrapper with one BarcodeBlock element per entry, and
        ''' null entries are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Blocks() As BarcodeBlock()
            Get
                Return Me.blocksField
            End Get
            Set
                Me.blocksField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A data carrier read from or written to a device: an Identification plus a Layers list of
    ''' mixed layer kinds. ReadPosition and Manufacturer are unconditional, while TransactionCount,
    ''' Structure and ThermalType each depend on their own Specified flag.
    ''' CheckDataCarrierReturnRequest sends one of these to the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/datacarrierdata")>  _
    Public Class DataCarrier
        
        Private identificationField As Identification
        
        ''' <summary>
        ''' The array is typed as the base Layer, but each entry must be one of the three subtypes;
        ''' the xsi:type attribute keeps the concrete kind across a write and a read.
        ''' </summary>
        Private layersField() As Layer
        
        Private readPositionField As ReadPositionEnum
        
        Private transactionCountField As ULong
        
        ''' <summary>
        ''' TransactionCount is a ULong that is written only while this flag is True, so a carrier
        ''' can be sent with no count rather than a count of 0.
        ''' </summary>
        Private transactionCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike the wrapped arrays in this file, these flags are written as repeated CardFlags
        ''' elements directly inside the DataCarrier element. A null or empty array therefore writes
        ''' nothing at all.
        ''' </summary>
        Private cardFlagsField() As FlexSpaceCardFlagsEnum
        
        Private structureField As FlexSpaceStructureEnum
        
        Private structureFieldSpecified As Boolean
        
        Private thermalTypeField As FlexSpaceThermalTypeEnum
        
        Private thermalTypeFieldSpecified As Boolean
        
        Private manufacturerField As String
        
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Layers uses a wrapper element, so an empty array is written as an empty Layers element
        ''' while a null array is omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Layers() As Layer()
            Get
                Return Me.layersField
            End Get
            Set
                Me.layersField = value
            End Set
        End Property
        
        Public Property ReadPosition() As ReadPositionEnum
            Get
                Return Me.readPositionField
            End Get
            Set
                Me.readPositionField = value
            End Set
        End Property
        
        Public Property TransactionCount() As ULong
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransactionCountSpecified() As Boolean
            Get
                Return Me.transactionCountFieldSpecified
            End Get
            Set
                Me.transactionCountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement with an explicit name turns the array into repeated sibling elements with no
        ''' wrapper. Example: two flags produce two CardFlags elements next to each other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CardFlags")>  _
        Public Property CardFlags() As FlexSpaceCardFlagsEnum()
            Get
                Return Me.cardFlagsField
            End Get
            Set
                Me.cardFlagsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because Structure is a Visual Basic keyword; the XML element is
        ''' still named Structure.
        ''' </summary>
        Public Property [Structure]() As FlexSpaceStructureEnum
            Get
                Return Me.structureField
            End Get
            Set
                Me.structureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Controls whether Structure is serialized, so that an enum default is never sent unless a
        ''' caller opts in.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StructureSpecified() As Boolean
            Get
                Return Me.structureFieldSpecified
            End Get
            Set
                Me.structureFieldSpecified = value
            End Set
        End Property
        
        Public Property ThermalType() As FlexSpaceThermalTypeEnum
            Get
                Return Me.thermalTypeField
            End Get
            Set
                Me.thermalTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Controls whether ThermalType is serialized; its state is independent of
        ''' StructureSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ThermalTypeSpecified() As Boolean
            Get
                Return Me.thermalTypeFieldSpecified
            End Get
            Set
                Me.thermalTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property Manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Message body for changing the contact of an order item. AnonymousType marks it as the inline
    ''' type of a message element rather than a named schema type. Both members are strings that may
    ''' be null, and a null one is omitted from the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateContactOfOrderItemRequest
        
        Private orderItemIdField As String
        
        Private contactIdField As String
        
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries no members; serializing an instance yields an empty response element with no
    ''' children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateContactOfOrderItemResponse
        
    End Class
    
    ''' <summary>
    ''' Message body that links a contact to a shift transaction by two ID strings. It has the same
    ''' shape as the other contact requests but a different first ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class AddContactToShiftTransactionRequest
        
        Private shiftTransactionIdField As String
        
        Private contactIdField As String
        
        Public Property ShiftTransactionId() As String
            Get
                Return Me.shiftTransactionIdField
            End Get
            Set
                Me.shiftTransactionIdField = value
            End Set
        End Property
        
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Empty response body; an instance serializes to an element with no content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class AddContactToShiftTransactionResponse
        
    End Class
    
    ''' <summary>
    ''' Message body for changing the contact of a ticket item. Only the first ID differs from
    ''' UpdateContactOfOrderItemRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateContactOfTicketItemRequest
        
        Private ticketItemIdField As String
        
        Private contactIdField As String
        
        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                Me.ticketItemIdField = value
            End Set
        End Property
        
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Empty response body with no members, serialized as an element with no children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateContactOfTicketItemResponse
        
    End Class
    
    ''' <summary>
    ''' Sends a product ID and a full DataCarrier, so the whole layer structure of the carrier,
    ''' including all byte arrays, is written into this request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CheckDataCarrierReturnRequest
        
        Private productIdField As String
        
        Private dataCarrierField As DataCarrier
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property DataCarrier() As DataCarrier
            Get
                Return Me.dataCarrierField
            End Get
            Set
                Me.dataCarrierField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Answer to CheckDataCarrierReturnRequest. Status and Code are always present,
    ''' DataCarrierCheckId is present when non-null, and RemainingValue and RemainingValueUnit are
    ''' optional.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CheckDataCarrierReturnResponse
        
        Private statusField As CheckDataCarrierReturnStatusEnum
        
        Private codeField As CheckDataCarrierReturnCodeEnum
        
        ''' <summary>
        ''' Integer that can be negative. Without RemainingValueSpecified it could not be told apart
        ''' from an absent value, because both read as 0.
        ''' </summary>
        Private remainingValueField As Integer
        
        Private remainingValueFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has its own flag, so a response can carry a value with no unit or a unit with no value.
        ''' Example: RemainingValueSpecified True with RemainingValueUnitSpecified False yields only
        ''' a RemainingValue element.
        ''' </summary>
        Private remainingValueUnitField As CheckDataCarrierReturnValueUnitEnum
        
        Private remainingValueUnitFieldSpecified As Boolean
        
        Private dataCarrierCheckIdField As String
        
        Public Property Status() As CheckDataCarrierReturnStatusEnum
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property Code() As CheckDataCarrierReturnCodeEnum
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property RemainingValue() As Integer
            Get
                Return Me.remainingValueField
            End Get
            Set
                Me.remainingValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Check this after a read before using RemainingValue; a False flag means the element was
        ''' absent and the 0 is not data.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RemainingValueSpecified() As Boolean
            Get
                Return Me.remainingValueFieldSpecified
            End Get
            Set
                Me.remainingValueFieldSpecified = value
            End Set
        End Property
        
        Public Property RemainingValueUnit() As CheckDataCarrierReturnValueUnitEnum
            Get
                Return Me.remainingValueUnitField
            End Get
            Set
                Me.remainingValueUnitField = value
            End Set
        End Property
        
        ''' <summary>
        ''' False after a read means no unit arrived, whatever RemainingValueUnit holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RemainingValueUnitSpecified() As Boolean
            Get
                Return Me.remainingValueUnitFieldSpecified
            End Get
            Set
                Me.remainingValueUnitFieldSpecified = value
            End Set
        End Property
        
        Public Property DataCarrierCheckId() As String
            Get
                Return Me.dataCarrierCheckIdField
            End Get
            Set
                Me.dataCarrierCheckIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request to return data carriers identified only by Identification entries. It holds a date,
    ''' two prices, a product and a shift ID, and an optional tax jurisdiction. Unlike the other
    ''' request classes, it declares an explicit constructor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReturnDataCarriersRequest
        
        Private dateField As Date
        
        Private totalPriceField As Price
        
        Private unitPriceField As Price
        
        Private productIdField As String
        
        Private shiftIdField As String
        
        Private taxJurisdictionField As CountryCodeEnum
        
        Private taxJurisdictionFieldSpecified As Boolean
        
        Private identificationField() As Identification
        
        ''' <summary>
        ''' Only calls the base constructor, the same as the default Visual Basic would supply.
        ''' XmlSerializer requires a public parameterless constructor, so removing it is harmless
        ''' but giving it parameters would break deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' DateTime here and Date on the field are the same System.DateTime type. With no Specified
        ''' flag, an unset date is written as DateTime.MinValue.
        ''' </summary>
        Public Property [Date]() As DateTime
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property TotalPrice() As Price
            Get
                Return Me.totalPriceField
            End Get
            Set
                Me.totalPriceField = value
            End Set
        End Property
        
        Public Property UnitPrice() As Price
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ShiftId() As String
            Get
                Return Me.shiftIdField
            End Get
            Set
                Me.shiftIdField = value
            End Set
        End Property
        
        Public Property TaxJurisdiction() As CountryCodeEnum
            Get
                Return Me.taxJurisdictionField
            End Get
            Set
                Me.taxJurisdictionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxJurisdictionSpecified() As Boolean
            Get
                Return Me.taxJurisdictionFieldSpecified
            End Get
            Set
                Me.taxJurisdictionFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Identification is written as a repeated Identification element with no wrapper, so
        ''' a null or empty array sends no identifications at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Identification")>  _
        Public Property Identification() As Identification()
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of ReturnDataCarriersRequest: an order ID and confirmation number, and an
    ''' AsynchronousExecutionToken whose ExecutionId string may be absent when the token is null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReturnDataCarriersResponse
        
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same members as ReturnDataCarriersRequest, except that the carriers are listed as
    ''' CheckedIdentification entries, each pairing a CheckId with an Identification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReturnCheckedDataCarriersRequest
        
        Private dateField As Date
        
        Private totalPriceField As Price
        
        Private unitPriceField As Price
        
        Private productIdField As String
        
        Private shiftIdField As String
        
        Private taxJurisdictionField As CountryCodeEnum
        
        Private taxJurisdictionFieldSpecified As Boolean
        
        Private checkedIdentificationsField() As CheckedIdentification
        
        ''' <summary>
        ''' Explicit parameterless constructor, equivalent to the implicit one, which XmlSerializer
        ''' needs in order to create the object while reading.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property [Date]() As DateTime
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property TotalPrice() As Price
            Get
                Return Me.totalPriceField
            End Get
            Set
                Me.totalPriceField = value
            End Set
        End Property
        
        Public Property UnitPrice() As Price
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ShiftId() As String
            Get
                Return Me.shiftIdField
            End Get
            Set
                Me.shiftIdField = value
            End Set
        End Property
        
        Public Property TaxJurisdiction() As CountryCodeEnum
            Get
                Return Me.taxJurisdictionField
            End Get
            Set
                Me.taxJurisdictionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxJurisdictionSpecified() As Boolean
            Get
                Return Me.taxJurisdictionFieldSpecified
            End Get
            Set
                Me.taxJurisdictionFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries are written as repeated CheckedIdentifications elements without a wrapper, each
        ''' containing a CheckId and an Identification.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CheckedIdentifications")>  _
        Public Property CheckedIdentifications() As CheckedIdentification()
            Get
                Return Me.checkedIdentificationsField
            End Get
            Set
                Me.checkedIdentificationsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as ReturnDataCarriersResponse: order ID, confirmation number and an optional
    ''' execution token.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReturnCheckedDataCarriersResponse
        
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single Order. If Order is null, the request is written with no Order element inside
    ''' it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateOrderRequest
        
        Private orderField As Order
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The property name matches its type Order, which Visual Basic allows. The getter hands
        ''' back the same Order instance it stores, so later edits to that object change what this
        ''' request serializes.
        ''' </summary>
        Public Property Order() As Order
            Get
                Return Me.orderField
            End Get
            Set
                Me.orderField = value
            End Set
        End Property
    End Class
    
End Namespace
