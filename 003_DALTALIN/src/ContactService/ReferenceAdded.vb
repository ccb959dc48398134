' Generated types of the ContactService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class AddGroupMemberRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class AddGroupMemberResponse
    End Class
    
    ''' <summary>
    ''' A postal address that XmlSerializer reads and writes in the contact data namespace. It is a
    ''' named schema type, unlike the anonymous message types, so it can be the content of
    ''' GetContactAddressResponse.Address. Public fields and public properties are both written as
    ''' child elements. Private backing fields never are.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class Address
        ''' <summary>
        ''' A public field written as an Id element. While it is Nothing the element is left out, so
        ''' an address built locally carries no Id until one is assigned.
        ''' </summary>
        Public Id As String
        ''' <summary>
        ''' An Integer with no Specified companion, so it is always written. An address that never
        ''' sets Position goes out as 0, and a reply without the element also reads back as 0.
        ''' </summary>
        Public Position As Integer

        ''' <summary>
        ''' Private, so XmlSerializer never sees it directly. The element name comes from the
        ''' Address1stLine property that wraps it, not from this field.
        ''' </summary>
        Private address1stLineField As String

        ''' <summary>
        ''' Starts as Nothing, like every reference field here. While it is Nothing the
        ''' Address2ndLine element is omitted rather than sent empty.
        ''' </summary>
        Private address2ndLineField As String

        ''' <summary>
        ''' Holds the value of Address3rdLine. Nothing checks that the lines are filled in order, so
        ''' a third line can be sent while the second is Nothing.
        ''' </summary>
        Private address3rdLineField As String

        ''' <summary>
        ''' Holds the value of Address4thLine, the last of the free-text lines this type has.
        ''' </summary>
        Private address4thLineField As String

        ''' <summary>
        ''' Holds the value of City. City has its own element and is kept apart from the four
        ''' free-text lines.
        ''' </summary>
        Private cityField As String

        ''' <summary>
        ''' Kept as a String, not a number, so leading zeros and letters survive. For example,
        ''' "01234" goes out as 01234, not 1234.
        ''' </summary>
        Private zipCodeField As String

        ''' <summary>
        ''' Free text. Nothing in this type checks its length, case or format, so any string set on
        ''' CountryCode is written as given.
        ''' </summary>
        Private countryCodeField As String

        ''' <summary>
        ''' Holds the value of RegionName. While it is Nothing the RegionName element is left off
        ''' the wire.
        ''' </summary>
        Private regionNameField As String

        ''' <summary>
        ''' Sent as the Address1stLine element. XML names come from property names, so renaming the
        ''' property changes what the service receives.
        ''' </summary>
        Public Property Address1stLine() As String
            Get
                ' Returns the stored reference unchanged. Nothing is not turned into an empty
                ' string, so callers that call String methods on the result must allow for
                ' Nothing.
                Return Me.address1stLineField
            End Get
            Set
                ' Accepts any value, including Nothing and the empty string, and the two differ on
                ' the wire. "" is written as an empty Address1stLine element, while Nothing omits
                ' the element.
                Me.address1stLineField = value
            End Set
        End Property

        ''' <summary>
        ''' The second free-text line. The Nothing-versus-empty rule of Address1stLine applies here
        ''' too.
        ''' </summary>
        Public Property Address2ndLine() As String
            Get
                ' Returns whatever was last assigned or read from a reply. No default is supplied.
                Return Me.address2ndLineField
            End Get
            Set
                ' No length check is made, so a string of any length is serialized as it is.
                Me.address2ndLineField = value
            End Set
        End Property

        ''' <summary>
        ''' The third free-text line, written as Address3rdLine. It does not depend on the other
        ''' lines.
        ''' </summary>
        Public Property Address3rdLine() As String
            Get
                ' Nothing here means the element was absent from the reply or was never set.
                Return Me.address3rdLineField
            End Get
            Set
                ' Stores the reference as it is. An empty string still produces an empty element.
                Me.address3rdLineField = value
            End Set
        End Property

        ''' <summary>
        ''' The fourth free-text line, written as Address4thLine.
        ''' </summary>
        Public Property Address4thLine() As String
            Get
                ' Returns the stored text. No default is supplied.
                Return Me.address4thLineField
            End Get
            Set
                ' Stores the value unchecked. Nothing keeps the element off the wire.
                Me.address4thLineField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as the City element, separate from the free-text lines.
        ''' </summary>
        Public Property City() As String
            Get
                ' Returns Nothing when the reply had no City element.
                Return Me.cityField
            End Get
            Set
                ' No trimming or case change is applied, so " Oslo " is sent with its spaces.
                Me.cityField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as ZipCode. Because it is text, the postcode's formatting is kept exactly as
        ''' set.
        ''' </summary>
        Public Property ZipCode() As String
            Get
                ' Returns the stored text as it was set or received.
                Return Me.zipCodeField
            End Get
            Set
                ' Stores the value unchecked, with no format test of any kind.
                Me.zipCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as CountryCode. The value is not normalised, so "de" and "DE" reach the service
        ''' as different text.
        ''' </summary>
        Public Property CountryCode() As String
            Get
                ' Returns the stored code unchanged.
                Return Me.countryCodeField
            End Get
            Set
                ' Stores any string. An empty string sends an empty CountryCode element, unlike
                ' Nothing.
                Me.countryCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as RegionName, the last element of this type.
        ''' </summary>
        Public Property RegionName() As String
            Get
                ' Returns the stored name, or Nothing if none was set or received.
                Return Me.regionNameField
            End Get
            Set
                ' Stores the value without any check.
                Me.regionNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IsNullable:=false)>  _
    Partial Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' AuthenticationHeader derives from SoapHeader, so it is carried in the SOAP envelope's
        ''' header rather than the body. Each String left Nothing is omitted from the header.
        ''' </summary>
        Private clientNameField As String
        
        ''' <summary>
        ''' Holds the value of WorkingClientName, a second client name sent as its own header
        ''' element. Nothing here ties it to ClientName.
        ''' </summary>
        Private workingClientNameField As String
        
        ''' <summary>
        ''' Holds the value of UserName. It is sent next to Password as a separate header element.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' Kept as a plain String in memory and written as ordinary element text, escaped only as
        ''' XML requires. The header adds no hashing or encoding of its own.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' A nested SalesContext object. Nothing drops the whole SalesContext element, while an
        ''' instance with both items left Nothing still writes an empty SalesContext element.
        ''' </summary>
        Private salesContextField As SalesContext
        
        ''' <summary>
        ''' The header object keeps its values between calls. One instance reused across several
        ''' calls sends the same CorrelationId each time unless it is reassigned.
        ''' </summary>
        Private correlationIdField As String
        
        ''' <summary>
        ''' Sent as the ClientName header element. The property name, not the field name, sets the
        ''' XML element name.
        ''' </summary>
        Public Property ClientName() As String
            Get
                ' Returns the stored value. Nothing means the name was never set.
                Return Me.clientNameField
            End Get
            Set
                ' Stores the value unchecked. An empty string sends an empty ClientName element
                ' instead of omitting it.
                Me.clientNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as WorkingClientName. Either client name can be sent without the other.
        ''' </summary>
        Public Property WorkingClientName() As String
            Get
                ' Returns the stored name unchanged.
                Return Me.workingClientNameField
            End Get
            Set
                ' Stores the value as given. Nothing leaves the element out of the header.
                Me.workingClientNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as the UserName header element.
        ''' </summary>
        Public Property UserName() As String
            Get
                ' Returns the stored user name.
                Return Me.userNameField
            End Get
            Set
                ' Stores the value with no trimming or case change.
                Me.userNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as the Password header element, as plain element text.
        ''' </summary>
        Public Property Password() As String
            Get
                ' Returns the stored text, so the value stays readable on the header object after
                ' a call.
                Return Me.passwordField
            End Get
            Set
                ' Stores the value as given. Nothing leaves the element out.
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as a SalesContext element that holds the point-of-sale and sales-channel choices.
        ''' </summary>
        Public Property SalesContext() As SalesContext
            Get
                ' Returns the stored reference, so editing the returned object changes what this
                ' header sends next.
                Return Me.salesContextField
            End Get
            Set
                ' Stores the reference without copying. Later changes to that SalesContext object
                ' appear in the next call that sends this header.
                Me.salesContextField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as the CorrelationId header element.
        ''' </summary>
        Public Property CorrelationId() As String
            Get
                ' Returns the stored id, or Nothing if none was set.
                Return Me.correlationIdField
            End Get
            Set
                ' Stores the id as given. No format is checked.
                Me.correlationIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Partial Class ContactExpirationDates
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Partial Class ContactGroupType
    End Class
    
    ''' <summary>
    ''' A page request for contacts. It inherits BlockSize and FirstRow from PagingRequest and adds
    ''' a contact SortOrder, and XmlSerializer writes the inherited members before SortOrder.
    ''' </summary>
    <System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class ContactPagingRequest
    Inherits PagingRequest
    
    ''' <summary>
    ''' A reference field that starts as Nothing. With no sort order set, no SortOrder element is
    ''' written and only the paging values go out.
    ''' </summary>
    Private sortOrderField As ContactSortOrder
    
    ''' <summary>
    ''' Written as the SortOrder element. Its content follows ContactSortOrder's own rules,
    ''' including the AscendingSpecified flag.
    ''' </summary>
    Public Property SortOrder() As ContactSortOrder
        Get
            ' Returns the stored reference, so a caller editing the returned ContactSortOrder
            ' edits the one this request will send.
            Return Me.sortOrderField
        End Get
        Set
            ' Stores the reference without copying. One ContactSortOrder shared by several
            ' requests passes any change to all of them.
            Me.sortOrderField = value
        End Set
    End Property
End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Partial Class ContactType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class CreateContactAddressRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class CreateContactAddressResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class CreateContactRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class CreateContactResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DeleteContactCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteContactCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DeleteContactGroupCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteContactGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactGroupRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactGroupResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DeleteContactImageCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteContactImageCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactImageRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactImageResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DeleteContactsCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteContactsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class DeleteContactsResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Partial Class DeliveryType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Partial Class ETicketStatus
    End Class
    
    ''' <summary>
    ''' Written by member name, since no XmlEnum attribute renames its member. The text on the wire
    ''' is exactly the member name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum GenderTypeEnum
        ''' <summary>
        ''' The only member, with value 0. Any field of this type holds Female until assigned, and a
        ''' reply carrying any other text cannot be read into it.
        ''' </summary>
        Female
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactAddressCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactAddressCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactAddressRequest
        ''' <summary>
        ''' A public field written as the AddressId element inside the request's anonymous type.
        ''' Nothing omits the element.
        ''' </summary>
        Public AddressId As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactAddressResponse
        ''' <summary>
        ''' Filled by deserialization from the reply. It is Nothing when the reply holds no Address
        ''' element, so check it before reading its properties.
        ''' </summary>
        Public Address As Address
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactAddressesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactAddressesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactAddressesRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactAddressesResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactCompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactCompressedCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactCompressedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactCompressedResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupIdsByGroupOwnerIdCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupIdsByGroupOwnerIdCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupIdsByGroupOwnerIdRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupOwnerIdByGroupIdCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupOwnerIdByGroupIdCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupOwnerIdByGroupIdRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupOwnerIdByGroupIdResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupTypeRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupTypeResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupTypesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupTypesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactGroupsResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactImageCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactImageCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactImageRequest
        ''' <summary>
        ''' Written as ContactId. As a String, the id is sent exactly as set, with no numeric
        ''' parsing, and Nothing omits it.
        ''' </summary>
        Public ContactId As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactImageResponse
        ''' <summary>
        ''' Receives the deserialized Image, with its Data already decoded from base64 into bytes.
        ''' It is Nothing when the reply has no Image element.
        ''' </summary>
        Public Image As Image
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactImagesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactImagesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactImagesRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactImagesResponse
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactRequest
        ''' <summary>
        ''' The ContactId for a single-contact fetch. As with the other id fields here, Nothing
        ''' omits it.
        ''' </summary>
        Public ContactId As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactResponse
        ''' <summary>
        ''' The contact deserialized from the reply, or Nothing when the reply has no Contact
        ''' element.
        ''' </summary>
        Public Contact As Contact
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactTypeRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactTypeResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactTypesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactTypesRequest
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactsCompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsCompressedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactsCompressedPagedCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsCompressedPagedCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactsCompressedRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactsCompressedResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactsExpirationDatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsExpirationDatesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetContactsPagedCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsPagedCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactsRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetContactsResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetGroupMembersCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupMembersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetGroupMembersRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class GetGroupMembersResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Not Partial and has no members. It therefore serializes as an empty element and carries no
    ''' data of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class GetVersionRequest
    End Class
    
    ''' <summary>
    ''' Language codes are written by member name, since no XmlEnum attributes rename them: en_US
    ''' goes out as the text en_US, underscore included. Members such as [as], [in], [is], [or] and
    ''' [to] are bracketed only because they are VB keywords. The brackets are not part of the name,
    ''' so [in] is sent as in. Values are implicit ordinals from 0 in declaration order, so aa is
    ''' the default. Inserting a member renumbers the ones after it but leaves the XML text
    ''' unchanged. A reply holding a code not listed here makes deserialization fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum LanguageCodeEnum
        
        '''<remarks/>
        aa
        
        '''<remarks/>
        ab
        
        '''<remarks/>
        af
        
        '''<remarks/>
        af_ZA
        
        '''<remarks/>
        am
        
        '''<remarks/>
        ar
        
        '''<remarks/>
        ar_AE
        
        '''<remarks/>
        ar_BH
        
        '''<remarks/>
        ar_DZ
        
        '''<remarks/>
        ar_EG
        
        '''<remarks/>
        ar_IQ
        
        '''<remarks/>
        ar_JO
        
        '''<remarks/>
        ar_KW
        
        '''<remarks/>
        ar_LB
        
        '''<remarks/>
        ar_LY
        
        '''<remarks/>
        ar_MA
        
        '''<remarks/>
        ar_OM
        
        '''<remarks/>
        ar_QA
        
        '''<remarks/>
        ar_SA
        
        '''<remarks/>
        ar_SD
        
        '''<remarks/>
        ar_SY
        
        '''<remarks/>
        ar_TN
        
        '''<remarks/>
        ar_YE
        
        '''<remarks/>
        [as]
        
        '''<remarks/>
        ay
        
        '''<remarks/>
        az
        
        '''<remarks/>
        az_AZ_Cyrl
        
        '''<remarks/>
        az_AZ_Latn
        
        '''<remarks/>
        ba
        
        '''<remarks/>
        be
        
        '''<remarks/>
        be_BY
        
        '''<remarks/>
        bg
        
        '''<remarks/>
        bg_BG
        
        '''<remarks/>
        bh
        
        '''<remarks/>
        bi
        
        '''<remarks/>
        bn
        
        '''<remarks/>
        bo
        
        '''<remarks/>
        br
        
        '''<remarks/>
        ca
        
        '''<remarks/>
        ca_ES
        
        '''<remarks/>
        co
        
        '''<remarks/>
        cs
        
        '''<remarks/>
        cs_CZ
        
        '''<remarks/>
        cy
        
        '''<remarks/>
        da
        
        '''<remarks/>
        da_DK
        
        '''<remarks/>
        de
        
        '''<remarks/>
        de_AT
        
        '''<remarks/>
        de_CH
        
        '''<remarks/>
        de_DE
        
        '''<remarks/>
        de_LI
        
        '''<remarks/>
        de_LU
        
        '''<remarks/>
        dz
        
        '''<remarks/>
        el
        
        '''<remarks/>
        el_CY
        
        '''<remarks/>
        el_GR
        
        '''<remarks/>
        en
        
        '''<remarks/>
        en_AU
        
        '''<remarks/>
        en_BZ
        
        '''<remarks/>
        en_CA
        
        '''<remarks/>
        en_CB
        
        '''<remarks/>
        en_GB
        
        '''<remarks/>
        en_IE
        
        '''<remarks/>
        en_IN
        
        '''<remarks/>
        en_JM
        
        '''<remarks/>
        en_MT
        
        '''<remarks/>
        en_NZ
        
        '''<remarks/>
        en_PH
        
        '''<remarks/>
        en_SG
        
        '''<remarks/>
        en_TT
        
        '''<remarks/>
        en_US
        
        '''<remarks/>
        en_ZA
        
        '''<remarks/>
        en_ZW
        
        '''<remarks/>
        eo
        
        '''<remarks/>
        es
        
        '''<remarks/>
        es_AR
        
        '''<remarks/>
        es_BO
        
        '''<remarks/>
        es_CL
        
        '''<remarks/>
        es_CO
        
        '''<remarks/>
        es_CR
        
        '''<remarks/>
        es_DO
        
        '''<remarks/>
        es_EC
        
        '''<remarks/>
        es_ES
        
        '''<remarks/>
        es_GT
        
        '''<remarks/>
        es_HN
        
        '''<remarks/>
        es_MX
        
        '''<remarks/>
        es_NI
        
        '''<remarks/>
        es_PA
        
        '''<remarks/>
        es_PE
        
        '''<remarks/>
        es_PR
        
        '''<remarks/>
        es_PY
        
        '''<remarks/>
        es_SV
        
        '''<remarks/>
        es_US
        
        '''<remarks/>
        es_UY
        
        '''<remarks/>
        es_VE
        
        '''<remarks/>
        et
        
        '''<remarks/>
        et_EE
        
        '''<remarks/>
        eu
        
        '''<remarks/>
        eu_ES
        
        '''<remarks/>
        fa
        
        '''<remarks/>
        fa_IR
        
        '''<remarks/>
        fi
        
        '''<remarks/>
        fi_FI
        
        '''<remarks/>
        fj
        
        '''<remarks/>
        fo
        
        '''<remarks/>
        fo_FO
        
        '''<remarks/>
        fr
        
        '''<remarks/>
        fr_BE
        
        '''<remarks/>
        fr_CA
        
        '''<remarks/>
        fr_CH
        
        '''<remarks/>
        fr_FR
        
        '''<remarks/>
        fr_LU
        
        '''<remarks/>
        fr_MC
        
        '''<remarks/>
        fy
        
        '''<remarks/>
        ga
        
        '''<remarks/>
        ga_IE
        
        '''<remarks/>
        gd
        
        '''<remarks/>
        gl
        
        '''<remarks/>
        gl_ES
        
        '''<remarks/>
        gn
        
        '''<remarks/>
        gu
        
        '''<remarks/>
        gu_IN
        
        '''<remarks/>
        ha
        
        '''<remarks/>
        he
        
        '''<remarks/>
        he_IL
        
        '''<remarks/>
        hi
        
        '''<remarks/>
        hi_IN
        
        '''<remarks/>
        hr
        
        '''<remarks/>
        hr_HR
        
        '''<remarks/>
        hu
        
        '''<remarks/>
        hu_HU
        
        '''<remarks/>
        hy
        
        '''<remarks/>
        hy_AM
        
        '''<remarks/>
        ia
        
        '''<remarks/>
        id
        
        '''<remarks/>
        id_ID
        
        '''<remarks/>
        ie
        
        '''<remarks/>
        ik
        
        '''<remarks/>
        [in]
        
        '''<remarks/>
        in_ID
        
        '''<remarks/>
        [is]
        
        '''<remarks/>
        is_IS
        
        '''<remarks/>
        it
        
        '''<remarks/>
        it_CH
        
        '''<remarks/>
        it_IT
        
        '''<remarks/>
        iw
        
        '''<remarks/>
        iw_IL
        
        '''<remarks/>
        ja
        
        '''<remarks/>
        ja_JP
        
        '''<remarks/>
        ji
        
        '''<remarks/>
        jw
        
        '''<remarks/>
        ka
        
        '''<remarks/>
        ka_GE
        
        '''<remarks/>
        kk
        
        '''<remarks/>
        kk_KZ
        
        '''<remarks/>
        kl
        
        '''<remarks/>
        km
        
        '''<remarks/>
        kn
        
        '''<remarks/>
        kn_IN
        
        '''<remarks/>
        ko
        
        '''<remarks/>
        ko_KR
        
        '''<remarks/>
        ks
        
        '''<remarks/>
        ku
        
        '''<remarks/>
        ky
        
        '''<remarks/>
        ky_KG
        
        '''<remarks/>
        la
        
        '''<remarks/>
        ln
        
        '''<remarks/>
        lo
        
        '''<remarks/>
        lt
        
        '''<remarks/>
        lt_LT
        
        '''<remarks/>
        lv
        
        '''<remarks/>
        lv_LV
        
        '''<remarks/>
        mg
        
        '''<remarks/>
        mi
        
        '''<remarks/>
        mk
        
        '''<remarks/>
        mk_MK
        
        '''<remarks/>
        ml
        
        '''<remarks/>
        mn
        
        '''<remarks/>
        mn_MN
        
        '''<remarks/>
        mo
        
        '''<remarks/>
        mr
        
        '''<remarks/>
        mr_IN
        
        '''<remarks/>
        ms
        
        '''<remarks/>
        ms_BN
        
        '''<remarks/>
        ms_MY
        
        '''<remarks/>
        mt
        
        '''<remarks/>
        mt_MT
        
        '''<remarks/>
        my
        
        '''<remarks/>
        na
        
        '''<remarks/>
        ne
        
        '''<remarks/>
        nl
        
        '''<remarks/>
        nl_BE
        
        '''<remarks/>
        nl_NL
        
        '''<remarks/>
        no
        
        '''<remarks/>
        no_NO
        
        '''<remarks/>
        oc
        
        '''<remarks/>
        om
        
        '''<remarks/>
        [or]
        
        '''<remarks/>
        pa
        
        '''<remarks/>
        pa_IN
        
        '''<remarks/>
        pl
        
        '''<remarks/>
        pl_PL
        
        '''<remarks/>
        ps
        
        '''<remarks/>
        pt
        
        '''<remarks/>
        pt_BR
        
        '''<remarks/>
        pt_PT
        
        '''<remarks/>
        qu
        
        '''<remarks/>
        rm
        
        '''<remarks/>
        rn
        
        '''<remarks/>
        ro
        
        '''<remarks/>
        ro_RO
        
        '''<remarks/>
        ru
        
        '''<remarks/>
        ru_RU
        
        '''<remarks/>
        rw
        
        '''<remarks/>
        sa
        
        '''<remarks/>
        sa_IN
        
        '''<remarks/>
        sd
        
        '''<remarks/>
        sg
        
        '''<remarks/>
        sh
        
        '''<remarks/>
        si
        
        '''<remarks/>
        sk
        
        '''<remarks/>
        sk_SK
        
        '''<remarks/>
        sl
        
        '''<remarks/>
        sl_SI
        
        '''<remarks/>
        sm
        
        '''<remarks/>
        sn
        
        '''<remarks/>
        so
        
        '''<remarks/>
        sq
        
        '''<remarks/>
        sq_AL
        
        '''<remarks/>
        sr
        
        '''<remarks/>
        sr_BA
        
        '''<remarks/>
        sr_CS
        
        '''<remarks/>
        sr_ME
        
        '''<remarks/>
        sr_RS
        
        '''<remarks/>
        sr_SP_Cyrl
        
        '''<remarks/>
        sr_SP_Latn
        
        '''<remarks/>
        ss
        
        '''<remarks/>
        st
        
        '''<remarks/>
        su
        
        '''<remarks/>
        sv
        
        '''<remarks/>
        sv_FI
        
        '''<remarks/>
        sv_SE
        
        '''<remarks/>
        sw
        
        '''<remarks/>
        sw_KE
        
        '''<remarks/>
        ta
        
        '''<remarks/>
        ta_IN
        
        '''<remarks/>
        te
        
        '''<remarks/>
        te_IN
        
        '''<remarks/>
        tg
        
        '''<remarks/>
        th
        
        '''<remarks/>
        th_TH
        
        '''<remarks/>
        ti
        
        '''<remarks/>
        tk
        
        '''<remarks/>
        tl
        
        '''<remarks/>
        tn
        
        '''<remarks/>
        [to]
        
        '''<remarks/>
        tr
        
        '''<remarks/>
        tr_TR
        
        '''<remarks/>
        ts
        
        '''<remarks/>
        tt
        
        '''<remarks/>
        tt_RU
        
        '''<remarks/>
        tw
        
        '''<remarks/>
        uk
        
        '''<remarks/>
        uk_UA
        
        '''<remarks/>
        ur
        
        '''<remarks/>
        ur_PK
        
        '''<remarks/>
        uz
        
        '''<remarks/>
        uz_UZ_Cyrl
        
        '''<remarks/>
        uz_UZ_Latn
        
        '''<remarks/>
        vi
        
        '''<remarks/>
        vi_VN
        
        '''<remarks/>
        vo
        
        '''<remarks/>
        wo
        
        '''<remarks/>
        xh
        
        '''<remarks/>
        yo
        
        '''<remarks/>
        zh
        
        '''<remarks/>
        zh_CHS
        
        '''<remarks/>
        zh_CHT
        
        '''<remarks/>
        zh_CN
        
        '''<remarks/>
        zh_HK
        
        '''<remarks/>
        zh_MO
        
        '''<remarks/>
        zh_SG
        
        '''<remarks/>
        zh_TW
        
        '''<remarks/>
        zu
    End Enum
    
    ''' <summary>
    ''' The base paging request. XmlInclude registers OrderPagingRequest, so a member typed
    ''' PagingRequest can hold one and is then written with an xsi:type naming the derived type. The
    ''' derived classes' own members follow BlockSize and FirstRow.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderPagingRequest)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class PagingRequest
        
        ''' <summary>
        ''' Holds the value of BlockSize. It is an Integer, so negative values are accepted here and
        ''' passed on unchanged.
        ''' </summary>
        Private blockSizeField As Integer
        
        ''' <summary>
        ''' Holds the value of FirstRow. No lower bound is enforced in this type.
        ''' </summary>
        Private firstRowField As Integer
        
        ''' <summary>
        ''' BlockSize and FirstRow have no Specified flags, so both are always sent. A request that
        ''' never sets them asks for a block size of 0 starting at row 0.
        ''' </summary>
        Public Property BlockSize() As Integer
            Get
                ' Returns the stored size, which is 0 until set.
                Return Me.blockSizeField
            End Get
            Set
                ' Stores the value without clamping, so BlockSize = -1 is serialized as -1.
                Me.blockSizeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as the FirstRow element. Nothing here ties its value to BlockSize.
        ''' </summary>
        Public Property FirstRow() As Integer
            Get
                ' Returns the stored row, which is 0 until set.
                Return Me.firstRowField
            End Get
            Set
                ' Stores the value as given, with no range check.
                Me.firstRowField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub RemoveGroupMemberCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveGroupMemberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class RemoveGroupMemberRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class RemoveGroupMemberResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub SaveContactGroupCompletedEventHandler(ByVal sender As Object, ByVal e As SaveContactGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class SaveContactGroupRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class SaveContactGroupResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub SaveContactImageCompletedEventHandler(ByVal sender As Object, ByVal e As SaveContactImageCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class SaveContactImageRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class SaveContactImageResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateContactAddressCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateContactAddressCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactAddressRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactAddressResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateContactCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UpdateContactsAddressCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateContactsAddressCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactsAddressRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Partial Class UpdateContactsAddressResponse
    End Class
    
    ''' <summary>
    ''' Sort choice for contact lists. SortOrderAttribute is always written as an enum name, but
    ''' Ascending goes out only when AscendingSpecified is True. For example, Ascending = True with
    ''' AscendingSpecified = False sends only SortOrderAttribute. Setting both sends Ascending as
    ''' true.
    ''' </summary>
    <System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class ContactSortOrder
    
    ''' <summary>
    ''' An enum value, so it is always written. Until assigned it holds whichever member has value
    ''' 0.
    ''' </summary>
    Private sortOrderAttributeField As ContactSortOrderAttributeEnum
    
    ''' <summary>
    ''' Holds the sort direction. The serializer uses it only together with ascendingFieldSpecified.
    ''' </summary>
    Private ascendingField As Boolean
    
    ''' <summary>
    ''' The presence flag for Ascending. It is False by default, so a new ContactSortOrder sends no
    ''' Ascending element.
    ''' </summary>
    Private ascendingFieldSpecified As Boolean
    
    ''' <summary>
    ''' Written as SortOrderAttribute, using the member name of the stored value.
    ''' </summary>
    Public Property SortOrderAttribute() As ContactSortOrderAttributeEnum
        Get
            ' Returns the stored enum value.
            Return Me.sortOrderAttributeField
        End Get
        Set
            ' Stores any value of the enum type.
            Me.sortOrderAttributeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting this does not set AscendingSpecified. Set both for the direction to be sent.
    ''' </summary>
    Public Property Ascending() As Boolean
        Get
            ' After a reply with no Ascending element, this returns False, the same as an explicit
            ' False. Check AscendingSpecified to tell the two apart.
            Return Me.ascendingField
        End Get
        Set
            ' Stores the direction only. The presence flag is left as it was.
            Me.ascendingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself off the wire. XmlSerializer pairs it with Ascending through
    ''' the Specified name suffix and sets it True when an Ascending element is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AscendingSpecified() As Boolean
        Get
            ' True after deserialization only if the reply contained Ascending.
            Return Me.ascendingFieldSpecified
        End Get
        Set
            ' Set this to True to have Ascending written, or False to hold it back.
            Me.ascendingFieldSpecified = value
        End Set
    End Property
End Class
    
    ''' <summary>
    ''' Derived from PagingRequest and listed in its XmlInclude. It can therefore be sent where a
    ''' PagingRequest is expected, with xsi:type identifying it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")>  _
    Public Class OrderPagingRequest
        Inherits PagingRequest
        
        ''' <summary>
        ''' When SortOrder is Nothing, the element is left out.
        ''' </summary>
        Private sortOrderField As OrderSortOrder
        
        ''' <summary>
        ''' Written as SortOrder, the same element name as in ContactPagingRequest but with
        ''' OrderSortOrder content.
        ''' </summary>
        Public Property SortOrder() As OrderSortOrder
            Get
                ' Returns the stored reference, so edits to the returned object reach this
                ' request.
                Return Me.sortOrderField
            End Get
            Set
                ' Stores the reference without copying it.
                Me.sortOrderField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Partial Public Class SalesContext
        
        ''' <summary>
        ''' One String per choice, so a context carries at most one point-of-sale reference and one
        ''' sales-channel reference. Each is sent either as an Id or as a Name, never both.
        ''' </summary>
        Private itemField As String
        
        ''' <summary>
        ''' The selector for Item, held only in memory. A new SalesContext starts with value 0,
        ''' which is PointOfSaleId.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        ''' <summary>
        ''' Holds the sales-channel value of Item1. It is independent of Item, so either one, both
        ''' or neither can be set.
        ''' </summary>
        Private item1Field As String
        
        ''' <summary>
        ''' The selector for Item1. It starts at SalesChannelId, which has value 0.
        ''' </summary>
        Private item1ElementNameField As Item1ChoiceType
        
        ''' <summary>
        ''' The serializer writes Item as either a PointOfSaleId or a PointOfSaleName element,
        ''' taking the name from ItemElementName. Set both together. A selector left at its enum
        ''' default sends the text under whichever element name that default maps to.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PointOfSaleId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("PointOfSaleName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As String
            Get
                ' Returns the text whichever element it came from. Read ItemElementName to know
                ' whether it holds an Id or a Name.
                Return Me.itemField
            End Get
            Set
                ' Setting Item leaves ItemElementName unchanged. For example, Item = "North" with
                ' the selector still at PointOfSaleId sends a PointOfSaleId element containing
                ' North. Nothing omits the element whatever the selector says.
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the selector off the wire. On reading, the serializer fills it from the
        ''' element name that arrived, which is the only way to tell an Id from a Name, since both
        ''' land in the same String.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                ' Returns the stored selector. Only PointOfSaleId and PointOfSaleName match
                ' element names declared on Item.
                Return Me.itemElementNameField
            End Get
            Set
                ' Changing the selector renames the element that Item's existing text is sent
                ' under.
                Me.itemElementNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same choice rule as Item. Item1 goes out as SalesChannelId or SalesChannelName according
        ''' to Item1ElementName.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelId", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("SalesChannelName", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("Item1ElementName")>  _
        Public Property Item1() As String
            Get
                ' Returns the sales-channel text. Item1ElementName tells whether it is an Id or a
                ' Name.
                Return Me.item1Field
            End Get
            Set
                ' Setting Item1 leaves Item1ElementName unchanged. For example, Item1 = "7" with
                ' Item1ElementName = SalesChannelName sends a SalesChannelName element containing
                ' 7.
                Me.item1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the selector off the wire. When reading, it is set from whichever of
        ''' SalesChannelId or SalesChannelName arrived.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Item1ElementName() As Item1ChoiceType
            Get
                ' Returns the stored selector, which is SalesChannelId until changed.
                Return Me.item1ElementNameField
            End Get
            Set
                ' Set this together with Item1 so the text goes out under the intended element.
                Me.item1ElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The choice enum for Item1. IncludeInSchema False keeps it out of the exported schema. Member
    ''' names must match the element names on Item1's XmlElement attributes, because the serializer
    ''' pairs them by name, so renaming one breaks both writing and reading of that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IncludeInSchema:=false)>  _
    Public Enum Item1ChoiceType
        ''' <summary>
        ''' Value 0, so this is the selector a new SalesContext starts with.
        ''' </summary>
        SalesChannelId
        ''' <summary>
        ''' Value 1. It sends Item1 under the SalesChannelName element.
        ''' </summary>
        SalesChannelName
    End Enum
    
    ''' <summary>
    ''' The choice enum for Item, kept out of the schema like Item1ChoiceType. PointOfSaleId and
    ''' PointOfSaleName match the element names declared on Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        ''' <summary>
        ''' Value 0, so a new SalesContext sends Item as PointOfSaleId unless it is changed.
        ''' </summary>
        PointOfSaleId
        ''' <summary>
        ''' Value 1. It sends Item under the PointOfSaleName element.
        ''' </summary>
        PointOfSaleName
        
        '''<remarks/>
        SystemEmail
        
        '''<remarks/>
        SystemUrl
    End Enum
    
    ''' <summary>
    ''' Sort choice for order lists. It has the same shape as ContactSortOrder but is keyed by
    ''' OrderSortOrderAttributeEnum.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Public Class OrderSortOrder
        
        ''' <summary>
        ''' The enum has the single member Default, with value 0, so this is always written as
        ''' Default.
        ''' </summary>
        Private sortOrderAttributeField As OrderSortOrderAttributeEnum
        
        ''' <summary>
        ''' Holds the value of Ascending, which is False until set.
        ''' </summary>
        Private ascendingField As Boolean
        
        ''' <summary>
        ''' The presence flag, False by default, so no Ascending element is sent until it is set.
        ''' </summary>
        Private ascendingFieldSpecified As Boolean
        
        ''' <summary>
        ''' Written as SortOrderAttribute. With one enum member, only one value can appear.
        ''' </summary>
        Public Property SortOrderAttribute() As OrderSortOrderAttributeEnum
            Get
                ' Returns Default unless another enum value was stored.
                Return Me.sortOrderAttributeField
            End Get
            Set
                ' Stores the enum value.
                Me.sortOrderAttributeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ascending is sent only when AscendingSpecified is True. Setting Ascending to False
        ''' without the flag sends nothing, and the service falls back to its own default.
        ''' </summary>
        Public Property Ascending() As Boolean
            Get
                ' Returns False when set False, when never set and when not received alike.
                ' AscendingSpecified tells these cases apart.
                Return Me.ascendingField
            End Get
            Set
                ' Does not change AscendingSpecified.
                Me.ascendingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with Ascending through the Specified suffix. The serializer sets it True when an
        ''' Ascending element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AscendingSpecified() As Boolean
            Get
                ' Returns whether Ascending will be sent, or was received.
                Return Me.ascendingFieldSpecified
            End Get
            Set
                ' Stores the flag. It has no effect on the value of Ascending.
                Me.ascendingFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An enum in the common data namespace with one member, written by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum OrderSortOrderAttributeEnum
        ''' <summary>
        ''' Bracketed because Default is a VB keyword. It is written as the text Default and has
        ''' value 0.
        ''' </summary>
        [Default]
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactdata")>  _
    Partial Public Class Image
        
        ''' <summary>
        ''' ImageTypeEnum has only Default, so ImageType is always written as Default.
        ''' </summary>
        Private imageTypeField As ImageTypeEnum
        
        ''' <summary>
        ''' Height, Width and Length are unsigned with no Specified flags. Each is always written,
        ''' as 0 when never set.
        ''' </summary>
        Private heightField As ULong
        
        ''' <summary>
        ''' Holds the value of Width. It is unsigned 64-bit, so it cannot hold a negative number,
        ''' and it is written as an unsignedLong value.
        ''' </summary>
        Private widthField As ULong
        
        ''' <summary>
        ''' Holds the value of Length, with the same unsigned range as Height and Width.
        ''' </summary>
        Private lengthField As ULong
        
        ''' <summary>
        ''' The raw bytes. Nothing omits the Data element, while an empty array writes an empty one.
        ''' For example, a 3000-byte image becomes 4000 base64 characters.
        ''' </summary>
        Private dataField() As Byte
        
        ''' <summary>
        ''' Written as the ImageType element, using the enum member name.
        ''' </summary>
        Public Property ImageType() As ImageTypeEnum
            Get
                ' Returns the stored enum value.
                Return Me.imageTypeField
            End Get
            Set
                ' Stores the value. With a single member, only Default is possible.
                Me.imageTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as Height, always present, as an unsignedLong.
        ''' </summary>
        Public Property Height() As ULong
            Get
                ' Returns the stored height, which is 0 until set.
                Return Me.heightField
            End Get
            Set
                ' With Option Strict Off, assigning a negative number here fails at run time with
                ' OverflowException.
                Me.heightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as Width, always present.
        ''' </summary>
        Public Property Width() As ULong
            Get
                ' Returns the stored width, which is 0 until set.
                Return Me.widthField
            End Get
            Set
                ' Same negative-value overflow rule as Height.
                Me.widthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as Length, always present.
        ''' </summary>
        Public Property Length() As ULong
            Get
                ' Returns the stored value, which is 0 until set.
                Return Me.lengthField
            End Get
            Set
                ' Stores the value. It is not compared with Data.
                Me.lengthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same base64 growth as any binary value. Nothing here sets Length, Width or Height from
        ''' Data, so keep them in step with the bytes by hand.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                ' Returns the array itself, not a copy, so changing its bytes changes what the
                ' next serialization sends.
                Return Me.dataField
            End Get
            Set
                ' Stores the caller's array without copying, so the caller and this Image share
                ' the same bytes.
                Me.dataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An enum in the common data namespace with a single member, written by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Enum ImageTypeEnum
        ''' <summary>
        ''' Bracketed because Default is a VB keyword. It has value 0, so a new Image's ImageType
        ''' starts as Default.
        ''' </summary>
        [Default]
    End Enum
End Namespace
