' Declares the handler signature for completion of an asynchronous contact-merge service call,
' taking sender and results.
Option Strict On
Option Explicit On


Namespace ContactService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub MergeContactsCompletedEventHandler(ByVal sender As Object, ByVal e As MergeContactsCompletedEventArgs)
    
End Namespace
