Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cancelacion

    ''' <summary>
    ''' These handlers share names with those in DLLZaltafen.cancel; the namespace a caller imports
    ''' decides which handler, and which event-args type, it binds to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")> _
    Public Delegate Sub cancelCompletedEventHandler(ByVal sender As Object, ByVal e As cancelCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")> _
    Public Delegate Sub get_receiptCompletedEventHandler(ByVal sender As Object, ByVal e As get_receiptCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")> _
    Public Delegate Sub out_cancelCompletedEventHandler(ByVal sender As Object, ByVal e As out_cancelCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")> _
    Public Delegate Sub query_pending_cancellationCompletedEventHandler(ByVal sender As Object, ByVal e As query_pending_cancellationCompletedEventArgs)

End Namespace
