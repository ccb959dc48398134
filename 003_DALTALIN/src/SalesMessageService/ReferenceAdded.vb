' Generated types of the SalesMessageService proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesMessageService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetNotificationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetNotificationsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Info is 0, Warn 1 and [Error] 2, so an unassigned SeverityTypeEnum reads as Info. The
    ''' brackets only escape the Error keyword; the value on the wire is Error. Matching is by name
    ''' and case-sensitive.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/commondata")>  _
    Public Enum SeverityTypeEnum
        
        '''<remarks/>
        Info
        
        '''<remarks/>
        Warn
        
        '''<remarks/>
        [Error]
    End Enum
End Namespace
