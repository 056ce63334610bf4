' Defines the delegate signature that handlers must match to receive insert-completion events and
' their arguments.
Option Strict On
Option Explicit On


Namespace localhost
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub insertCompletedEventHandler(ByVal sender As Object, ByVal e As insertCompletedEventArgs)
    
End Namespace
