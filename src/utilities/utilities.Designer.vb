Imports System.Xml.Serialization
Namespace utilities
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub datetimeCompletedEventHandler(ByVal sender As Object, ByVal e As datetimeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub get_xmlCompletedEventHandler(ByVal sender As Object, ByVal e As get_xmlCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub report_totalCompletedEventHandler(ByVal sender As Object, ByVal e As report_totalCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub report_uuidCompletedEventHandler(ByVal sender As Object, ByVal e As report_uuidCompletedEventArgs)

End Namespace
