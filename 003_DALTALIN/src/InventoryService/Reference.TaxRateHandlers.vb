' Declares handler signatures for completion of two asynchronous inventory service calls, one
' returning a single tax rate and one returning several.
Option Strict On
Option Explicit On


Namespace InventoryService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetTaxRateCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxRateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetTaxRatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxRatesCompletedEventArgs)
    
End Namespace
