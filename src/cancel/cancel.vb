' Client side of a SOAP cancellation service. CancelSOAP sends four document/literal operations:
' cancel, query_pending_cancellation, get_receipt and out_cancel. Each operation wraps one request
' object and returns one response wrapper, and the attributes fix their XML element names and
' namespaces. A synchronous call goes through Invoke and casts the first result. An asynchronous
' call goes through InvokeAsync with a cached SendOrPostCallback, and a private handler repackages
' InvokeCompletedEventArgs into a typed CompletedEventArgs whose Result rethrows any stored error.
' The constructor reads the endpoint URL from application settings and turns on default
' credentials only for a localhost endpoint on port 1024 or above.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports DLLZaltafen.cancel
Imports DLLZaltafen.cancelacion

Namespace cancel
    
    ''' <summary>
    ''' Payload of query_pending_cancellation. Every member is a nillable string, so values that
    ''' look numeric or temporal, such as attempts, next_attempt and date, arrive as text and the
    ''' caller must parse them. Its XmlType namespace differs from the request and response
    ''' wrappers, and changing it changes which child elements the serializer will match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class QueryPendingResult
        
        Private statusField As String
        
        Private xmlField As String
        
        Private uuidField As String
        
        Private uuid_statusField As String
        
        Private next_attemptField As String
        
        Private attemptsField As String
        
        Private errorField As String
        
        Private dateField As String
        
        ''' <summary>
        ''' With IsNullable true, a Nothing value is written as an element marked xsi:nil rather
        ''' than being left out, and a nil element reads back as Nothing. The same rule holds for
        ''' every nillable property in both files.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid_status() As String
            Get
                Return Me.uuid_statusField
            End Get
            Set
                Me.uuid_statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property next_attempt() As String
            Get
                Return Me.next_attemptField
            End Get
            Set
                Me.next_attemptField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property attempts() As String
            Get
                Return Me.attemptsField
            End Get
            Set
                Me.attemptsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response wrapper of query_pending_cancellation. The property is Nothing when the response
    ''' element is nil or absent, so callers must check it before reading status or error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class query_pending_cancellationResponse
        
        Private query_pending_cancellationResultField As QueryPendingResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property query_pending_cancellationResult() As QueryPendingResult
            Get
                Return Me.query_pending_cancellationResultField
            End Get
            Set
                Me.query_pending_cancellationResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body of query_pending_cancellation. A property left as Nothing is sent as a nil
    ''' element rather than left out, so the service always sees all three elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class query_pending_cancellation
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private uuidField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response wrapper of cancel. It holds the same CancelaCFDResult type as out_cancelResponse,
    ''' so both operations can share result handling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancelResponse
        
        Private cancelResultField As CancelaCFDResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cancelResult() As CancelaCFDResult
            Get
                Return Me.cancelResultField
            End Get
            Set
                Me.cancelResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion arguments for cancelAsync. The constructor is Friend, so only code in this
    ''' assembly, here OncancelOperationCompleted, creates them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cancelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array comes straight from InvokeCompletedEventArgs.Results, and Result reads
            ' only element 0.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cancelResponse
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException that wraps Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                ' Handlers should check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the one bare response element that the operation returns.
                Return CType(Me.results(0),cancelResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion arguments for query_pending_cancellationAsync. They follow the same pattern
    ''' as cancelCompletedEventArgs, and Result throws on error or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class query_pending_cancellationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As query_pending_cancellationResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),query_pending_cancellationResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion arguments for get_receiptAsync. Result casts element 0 to
    ''' get_receiptResponse after the same error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class get_receiptCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As get_receiptResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_receiptResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion arguments for out_cancelAsync. Result yields out_cancelResponse, whose
    ''' payload type matches that of cancel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class out_cancelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As out_cancelResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),out_cancelResponse)
            End Get
        End Property
    End Class
End Namespace

Namespace cancelacion
    
    ''' <summary>
    ''' SOAP proxy for the binding named Application. Each operation has a blocking method, two
    ''' Async overloads and a completion handler that raises a matching event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class CancelSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These four callbacks are created on the first Async call of their operation and reused
        ''' after that, so one delegate per operation is handed to InvokeAsync.
        ''' </summary>
        Private cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private query_pending_cancellationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_receiptOperationCompleted As System.Threading.SendOrPostCallback
        
        Private out_cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tracks whether UseDefaultCredentials has been decided. The Url setter may switch default
        ''' credentials off only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter. On a new instance MyBase.Url is
            ' not yet local, so that setter changes nothing here.
            Me.Url = My.MySettings.Default.DLLZaltafen_cancelacion_CancelSOAP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the flag to True. The next
                ' line must come after it to put the flag back to False, so that default
                ' credentials stay tied to the local URL.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the flag is True from the start, so later Url changes never
                ' touch UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows instead of Overrides, so only calls made through a CancelSOAP reference run this
        ''' logic. Setting Url through a SoapHttpClientProtocol reference skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Consider a settings URL on localhost port 8080. The constructor turns default
                ' credentials on and leaves the flag False. Setting Url to another host then meets
                ' all three conditions and turns them off, while moving to a different localhost
                ' port keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used so that the flag is not marked as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by a caller records an explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, Url changes leave credentials as the caller set them.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised from the private On...OperationCompleted handlers, which run
        ''' through the callback given to InvokeAsync. No handler attached means nothing is raised.
        ''' </summary>
        Public Event cancelCompleted As cancelCompletedEventHandler
        
        Public Event query_pending_cancellationCompleted As query_pending_cancellationCompletedEventHandler
        
        Public Event get_receiptCompleted As get_receiptCompletedEventHandler
        
        Public Event out_cancelCompleted As out_cancelCompletedEventHandler
        
        ''' <summary>
        ''' Bare parameter style puts the request object directly as the body element cancel. Invoke
        ''' finds the SOAP metadata by the method name cancel, so renaming this method breaks the
        ''' call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancel(<System.Xml.Serialization.XmlElementAttribute("cancel", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal cancel1 As cancel) As <System.Xml.Serialization.XmlElementAttribute("cancelResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> cancelResponse
            ' A SOAP fault comes back as a SoapException thrown from Invoke, so the cast below
            ' runs only on success.
            Dim results() As Object = Me.Invoke("cancel", New Object() {cancel1})
            Return CType(results(0),cancelResponse)
        End Function
        
        Public Overloads Sub cancelAsync(ByVal cancel1 As cancel)
            ' Passes Nothing as userState, so the completion event cannot tell this call apart
            ' from other calls started the same way.
            Me.cancelAsync(cancel1, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned in the event arguments and is the token that CancelAsync uses to
        ''' abort this particular call.
        ''' </summary>
        Public Overloads Sub cancelAsync(ByVal cancel1 As cancel, ByVal userState As Object)
            If (Me.cancelOperationCompleted Is Nothing) Then
                Me.cancelOperationCompleted = AddressOf Me.OncancelOperationCompleted
            End If
            Me.InvokeAsync("cancel", New Object() {cancel1}, Me.cancelOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelOperationCompleted(ByVal arg As Object)
            ' cancelCompletedEvent is the backing field that VB creates for the event. When no
            ' handler is attached, no arguments object is built.
            If (Not (Me.cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelCompleted(Me, New cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending_cancellation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending_cancellation(<System.Xml.Serialization.XmlElementAttribute("query_pending_cancellation", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal query_pending_cancellation1 As query_pending_cancellation) As <System.Xml.Serialization.XmlElementAttribute("query_pending_cancellationResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> query_pending_cancellationResponse
            ' Same pattern as cancel. The request element and the response element are both named
            ' after the operation.
            Dim results() As Object = Me.Invoke("query_pending_cancellation", New Object() {query_pending_cancellation1})
            Return CType(results(0),query_pending_cancellationResponse)
        End Function
        
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation)
            Me.query_pending_cancellationAsync(query_pending_cancellation1, Nothing)
        End Sub
        
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation, ByVal userState As Object)
            If (Me.query_pending_cancellationOperationCompleted Is Nothing) Then
                Me.query_pending_cancellationOperationCompleted = AddressOf Me.Onquery_pending_cancellationOperationCompleted
            End If
            Me.InvokeAsync("query_pending_cancellation", New Object() {query_pending_cancellation1}, Me.query_pending_cancellationOperationCompleted, userState)
        End Sub
        
        Private Sub Onquery_pending_cancellationOperationCompleted(ByVal arg As Object)
            ' Skips building the arguments when nothing subscribes to
            ' query_pending_cancellationCompleted.
            If (Not (Me.query_pending_cancellationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent query_pending_cancellationCompleted(Me, New query_pending_cancellationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_receipt", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_receipt(<System.Xml.Serialization.XmlElementAttribute("get_receipt", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_receipt1 As get_receipt) As <System.Xml.Serialization.XmlElementAttribute("get_receiptResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_receiptResponse
            ' Sends the request to get_receipt and casts the single result to get_receiptResponse,
            ' which holds a ReceiptResult.
            Dim results() As Object = Me.Invoke("get_receipt", New Object() {get_receipt1})
            Return CType(results(0),get_receiptResponse)
        End Function
        
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt)
            Me.get_receiptAsync(get_receipt1, Nothing)
        End Sub
        
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt, ByVal userState As Object)
            If (Me.get_receiptOperationCompleted Is Nothing) Then
                Me.get_receiptOperationCompleted = AddressOf Me.Onget_receiptOperationCompleted
            End If
            Me.InvokeAsync("get_receipt", New Object() {get_receipt1}, Me.get_receiptOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_receiptOperationCompleted(ByVal arg As Object)
            ' Skips building the arguments when nothing subscribes to get_receiptCompleted.
            If (Not (Me.get_receiptCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_receiptCompleted(Me, New get_receiptCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("out_cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function out_cancel(<System.Xml.Serialization.XmlElementAttribute("out_cancel", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal out_cancel1 As out_cancel) As <System.Xml.Serialization.XmlElementAttribute("out_cancelResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> out_cancelResponse
            ' Sends the XML bytes carried in out_cancel instead of a list of UUIDs. The result
            ' type is the same as cancel's.
            Dim results() As Object = Me.Invoke("out_cancel", New Object() {out_cancel1})
            Return CType(results(0),out_cancelResponse)
        End Function
        
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel)
            Me.out_cancelAsync(out_cancel1, Nothing)
        End Sub
        
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel, ByVal userState As Object)
            If (Me.out_cancelOperationCompleted Is Nothing) Then
                Me.out_cancelOperationCompleted = AddressOf Me.Onout_cancelOperationCompleted
            End If
            Me.InvokeAsync("out_cancel", New Object() {out_cancel1}, Me.out_cancelOperationCompleted, userState)
        End Sub
        
        Private Sub Onout_cancelOperationCompleted(ByVal arg As Object)
            ' Skips building the arguments when nothing subscribes to out_cancelCompleted.
            If (Not (Me.out_cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent out_cancelCompleted(Me, New out_cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VB names ignore case, so this method shares an overload set with cancelAsync. A
        ''' one-argument call whose argument is typed cancel binds to cancelAsync(cancel) and starts
        ''' a cancellation. A call with an argument typed Object binds here and aborts the pending
        ''' call with that userState.
        ''' </summary>
        Public Overloads Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is the literal name localhost, compared
        ''' case-insensitively, and the port is 1024 or above. So a localhost URL on port 80, or the
        ''' same machine reached by IP address, returns False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before the Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' a bad settings URL fails in the CancelSOAP constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body of cancel: the UUIDs to cancel, the account credentials, the taxpayer id, and
    ''' the certificate and key as raw bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancel
        
        ''' <summary>
        ''' Holds the UUIDS wrapper rather than a bare array, which adds a nested element around the
        ''' UUID list.
        ''' </summary>
        Private uUIDSField As UUIDS
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        ''' <summary>
        ''' Nullable, so that the element can carry nil. Whether the element is sent at all is
        ''' governed by store_pendingSpecified.
        ''' </summary>
        Private store_pendingField As System.Nullable(Of Boolean)
        
        Private store_pendingFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UUIDS() As UUIDS
            Get
                Return Me.uUIDSField
            End Get
            Set
                Me.uUIDSField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer base64-encodes the byte array into the element text. A Nothing array
        ''' becomes a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized in the same way as cer, as base64 text or as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property store_pending() As System.Nullable(Of Boolean)
            Get
                Return Me.store_pendingField
            End Get
            Set
                Me.store_pendingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer reads a Boolean named after a member plus Specified as the switch for
        ''' whether that member is written. When it is False, store_pending is left out even if it
        ''' has a value. When it is True and the value is Nothing, a nil element is sent. This
        ''' property is XmlIgnore so that it never appears in the XML itself.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property store_pendingSpecified() As Boolean
            Get
                Return Me.store_pendingFieldSpecified
            End Get
            Set
                Me.store_pendingFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps the string array so that it can sit under its own element in the cancel request.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class UUIDS
        
        Private uuidsField() As String
        
        ''' <summary>
        ''' Each string becomes a child element in a third namespace, distinct from the type's
        ''' namespace. A Nothing array is written as a nil element, while an empty array gives an
        ''' empty element with no children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://facturacion.zaltafen.com/cancellation"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property uuids() As String()
            Get
                Return Me.uuidsField
            End Get
            Set
                Me.uuidsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response wrapper of out_cancel. It carries the same CancelaCFDResult as cancelResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancelResponse
        
        Private out_cancelResultField As CancelaCFDResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property out_cancelResult() As CancelaCFDResult
            Get
                Return Me.out_cancelResultField
            End Get
            Set
                Me.out_cancelResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of cancel or out_cancel. It holds one Folio per UUID, plus the acknowledgement text,
    ''' a date string, an issuer identifier and a status code, all kept as unparsed strings.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class CancelaCFDResult
        
        Private foliosField() As Folio
        
        Private acuseField As String
        
        Private fechaField As String
        
        Private rfcEmisorField As String
        
        Private codEstatusField As String
        
        ''' <summary>
        ''' XmlArray turns the array into a container element whose Folio children map to Folio
        ''' instances. A nil container reads back as Nothing rather than as an empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property Folios() As Folio()
            Get
                Return Me.foliosField
            End Get
            Set
                Me.foliosField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Acuse() As String
            Get
                Return Me.acuseField
            End Get
            Set
                Me.acuseField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Fecha() As String
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property RfcEmisor() As String
            Get
                Return Me.rfcEmisorField
            End Get
            Set
                Me.rfcEmisorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodEstatus() As String
            Get
                Return Me.codEstatusField
            End Get
            Set
                Me.codEstatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a UUID with its status string. Within one CancelaCFDResult these are the per-item
    ''' counterpart of CodEstatus.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class Folio
        
        Private estatusUUIDField As String
        
        Private uUIDField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstatusUUID() As String
            Get
                Return Me.estatusUUIDField
            End Get
            Set
                Me.estatusUUIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body of out_cancel. It is the same as cancel except that a document in bytes
    ''' replaces the UUIDS list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancel
        
        Private xmlField() As Byte
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        Private store_pendingField As System.Nullable(Of Boolean)
        
        Private store_pendingFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent as base64 text. The caller supplies the document's encoded bytes, and no text
        ''' conversion happens here.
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property store_pending() As System.Nullable(Of Boolean)
            Get
                Return Me.store_pendingField
            End Get
            Set
                Me.store_pendingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same switch as in cancel: while this is False, store_pending is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property store_pendingSpecified() As Boolean
            Get
                Return Me.store_pendingFieldSpecified
            End Get
            Set
                Me.store_pendingFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
