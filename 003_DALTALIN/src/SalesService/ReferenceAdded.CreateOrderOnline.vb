' Generated types of the v10 sales service (Reference.PosType.vb) proxy that its other pieces use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/salesmsgs")>  _
    Public Partial Class CreateOrderOnlineResponse
    End Class

    ''' <summary>
    ''' Passed to CreateOrderOnline completion handlers. The Friend constructor means only code in
    ''' this assembly creates instances, handing over the raw results array from the asynchronous
    ''' call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateOrderOnlineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState live in the base class, which Result depends on.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreateOrderOnlineResponse
            Get
                ' Throws before results is touched when the call failed or was cancelled: the base
                ' class raises a TargetInvocationException wrapping the error, or an
                ' InvalidOperationException on cancellation.
                Me.RaiseExceptionIfNecessary
                ' Element 0 of the results array holds the deserialized response.
                Return CType(Me.results(0),CreateOrderOnlineResponse)
            End Get
        End Property
    End Class

End Namespace
