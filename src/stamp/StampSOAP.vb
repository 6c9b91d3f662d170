' Client side of a SOAP stamping service with four operations: stamp, stamped, quick_stamp and
' query_pending. Each has a blocking method that sends one request object as a bare literal body
' and casts the single reply element. Each also has an async pair that starts the call with a
' cached callback and raises a completed event. Url and UseDefaultCredentials share a flag that
' turns default credentials on for a localhost endpoint and off when the address moves away, as
' long as the caller never set the credentials directly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace stamp
    
    ''' <summary>
    ''' The operation name passed to Invoke or InvokeAsync in each method must match its
    ''' SoapDocumentMethod attribute; the base class reads the message shape from that method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class StampSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion callback per async operation, built on first use and reused
        ''' afterwards.
        ''' </summary>
        Private stampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private stampedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private quick_stampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private query_pendingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically because the
        ''' configured address is local. Any assignment to UseDefaultCredentials makes it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from the application settings. The shadowed Url setter sees no
        ''' previous address here, so it changes nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.DLLZaltafen_stamp_StampSOAP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property sets the flag to true, so the next line
                ' resets it to false to mark the setting as automatic. Swapping these two lines
                ' would stop a later Url change from clearing the credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every assignment marks the credential choice as explicit, and from then on the Url
        ''' setter leaves it alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' The completed events are raised only for async calls that finish while a handler is
        ''' attached.
        ''' </summary>
        Public Event stampCompleted As stampCompletedEventHandler
        
        Public Event stampedCompleted As stampedCompletedEventHandler
        
        Public Event quick_stampCompleted As quick_stampCompletedEventHandler
        
        Public Event query_pendingCompleted As query_pendingCompletedEventHandler
        
        ''' <summary>
        ''' The stamp object itself is the "stamp" body element and the reply element is read as
        ''' stampResponse. Faults and transport errors are thrown by Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamp(<System.Xml.Serialization.XmlElementAttribute("stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamp1 As stamp) As <System.Xml.Serialization.XmlElementAttribute("stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampResponse
            Dim results() As Object = Me.Invoke("stamp", New Object() {stamp1})
            Return CType(results(0),stampResponse)
        End Function
        
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp)
            Me.stampAsync(stamp1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. userState is handed back in the event args for matching, and the
        ''' callback is created once and kept in stampOperationCompleted.
        ''' </summary>
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp, ByVal userState As Object)
            If (Me.stampOperationCompleted Is Nothing) Then
                Me.stampOperationCompleted = AddressOf Me.OnstampOperationCompleted
            End If
            Me.InvokeAsync("stamp", New Object() {stamp1}, Me.stampOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' stampCompletedEvent is the hidden delegate behind stampCompleted. Without a handler the
        ''' outcome is discarded; otherwise error, cancel flag and state are passed on for the
        ''' handler to inspect.
        ''' </summary>
        Private Sub OnstampOperationCompleted(ByVal arg As Object)
            If (Not (Me.stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent stampCompleted(Me, New stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern for the bare "stamped" element and its stampedResponse reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamped", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamped(<System.Xml.Serialization.XmlElementAttribute("stamped", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamped1 As stamped) As <System.Xml.Serialization.XmlElementAttribute("stampedResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampedResponse
            Dim results() As Object = Me.Invoke("stamped", New Object() {stamped1})
            Return CType(results(0),stampedResponse)
        End Function
        
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped)
            Me.stampedAsync(stamped1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback in stampedOperationCompleted and raises stampedCompleted through
        ''' Onstamped.
        ''' </summary>
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped, ByVal userState As Object)
            If (Me.stampedOperationCompleted Is Nothing) Then
                Me.stampedOperationCompleted = AddressOf Me.OnstampedOperationCompleted
            End If
            Me.InvokeAsync("stamped", New Object() {stamped1}, Me.stampedOperationCompleted, userState)
        End Sub
        
        Private Sub OnstampedOperationCompleted(ByVal arg As Object)
            If (Not (Me.stampedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent stampedCompleted(Me, New stampedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for "quick_stamp", returning quick_stampResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("quick_stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function quick_stamp(<System.Xml.Serialization.XmlElementAttribute("quick_stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal quick_stamp1 As quick_stamp) As <System.Xml.Serialization.XmlElementAttribute("quick_stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> quick_stampResponse
            Dim results() As Object = Me.Invoke("quick_stamp", New Object() {quick_stamp1})
            Return CType(results(0),quick_stampResponse)
        End Function
        
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp)
            Me.quick_stampAsync(quick_stamp1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback in quick_stampOperationCompleted the same way.
        ''' </summary>
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp, ByVal userState As Object)
            If (Me.quick_stampOperationCompleted Is Nothing) Then
                Me.quick_stampOperationCompleted = AddressOf Me.Onquick_stampOperationCompleted
            End If
            Me.InvokeAsync("quick_stamp", New Object() {quick_stamp1}, Me.quick_stampOperationCompleted, userState)
        End Sub
        
        Private Sub Onquick_stampOperationCompleted(ByVal arg As Object)
            If (Not (Me.quick_stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent quick_stampCompleted(Me, New quick_stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for "query_pending", returning query_pendingResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending(<System.Xml.Serialization.XmlElementAttribute("query_pending", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal query_pending1 As query_pending) As <System.Xml.Serialization.XmlElementAttribute("query_pendingResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> query_pendingResponse
            Dim results() As Object = Me.Invoke("query_pending", New Object() {query_pending1})
            Return CType(results(0),query_pendingResponse)
        End Function
        
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending)
            Me.query_pendingAsync(query_pending1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback in query_pendingOperationCompleted the same way.
        ''' </summary>
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending, ByVal userState As Object)
            If (Me.query_pendingOperationCompleted Is Nothing) Then
                Me.query_pendingOperationCompleted = AddressOf Me.Onquery_pendingOperationCompleted
            End If
            Me.InvokeAsync("query_pending", New Object() {query_pending1}, Me.query_pendingOperationCompleted, userState)
        End Sub
        
        Private Sub Onquery_pendingOperationCompleted(ByVal arg As Object)
            If (Not (Me.query_pendingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent query_pendingCompleted(Me, New query_pendingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this userState; its completed event then
        ''' reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when its host is "localhost" in any case and its port is
        ''' 1024 or higher. Nothing or the String.Empty instance returns false before parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws for a relative or malformed address, so the constructor or Url setter fails
            ' with it.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for the stamp operation: a document as raw bytes plus username and password
    ''' strings, each sent as a nil element when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class stamp
        
        Private xmlField() As Byte
        
        Private usernameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' The base64Binary data type makes XmlSerializer write the byte array as base64 text and
        ''' decode it back on reading. The bytes themselves are sent as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
End Namespace
