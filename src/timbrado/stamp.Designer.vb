Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace timbrado
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub query_pendingCompletedEventHandler(ByVal sender As Object, ByVal e As query_pendingCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub quick_stampCompletedEventHandler(ByVal sender As Object, ByVal e As quick_stampCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub stampCompletedEventHandler(ByVal sender As Object, ByVal e As stampCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub stampedCompletedEventHandler(ByVal sender As Object, ByVal e As stampedCompletedEventArgs)
End Namespace
