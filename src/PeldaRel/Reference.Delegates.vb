' Declares the callback signatures for the PeldaRel service's asynchronous feedback and
' user-validation calls; feedback reports only completion, while validation also carries its
' result.
Option Strict On
Option Explicit On


Namespace PeldaRel

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub IsFeedBackCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub IsUserValidCompletedEventHandler(ByVal sender As Object, ByVal e As IsUserValidCompletedEventArgs)
End Namespace
