' Calls a registration SOAP service through RegistrationSOAP, a SoapHttpClientProtocol subclass,
' and defines the messages it exchanges. Each of edit, add and delete has a blocking method that
' sends its request object as the bare, literal body and casts the first returned element to its
' response type. Each also has a pair of Async methods that route completion through one cached
' callback per operation to a typed Completed event. The constructor reads the endpoint from
' My.MySettings.Default and switches on default credentials only for localhost on a port of 1024
' or above. The shadowed Url and UseDefaultCredentials properties share a flag recording whether
' that choice was automatic, so a later move to a remote Url can undo it. All three responses wrap
' a RegistrationResult holding a message and an optional success flag.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace registrar
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class RegistrationSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion callback per operation, created on the first async call and reused for
        ''' every later one. Each routes InvokeAsync's completion to the matching Completed event.
        ''' </summary>
        Private editOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned on default credentials by itself for a local
        ''' endpoint. Any assignment through the public UseDefaultCredentials setter makes it True,
        ''' which stops the Url setter from changing credentials from then on.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below against the previous base
            ' Url. The credential decision follows right after, based on the endpoint just set.
            Me.Url = My.MySettings.Default.DLLZaltafen_registration_RegistrationSOAP
            ' Worked case: an endpoint on localhost port 8080 passes the local check, so default
            ' credentials are switched on. A remote host, or localhost on port 80, takes the Else
            ' branch instead.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it records the choice as
                ' automatic, so a later move to a remote Url can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any non-local endpoint the current credential setting counts as deliberate,
                ' so later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing endpoints can reverse the automatic credential
        ''' choice made for a local address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old base Url is local, credentials were set
                ' automatically, and the new value is not local. Example: moving from localhost
                ' port 8080 to any other host turns default credentials off. Moving between two
                ' local ports, or moving after the caller set UseDefaultCredentials, changes
                ' nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would wrongly mark the setting as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any caller assignment, even of the same value, marks the setting as explicit, so
                ' the Url setter no longer overrides it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when an editAsync call completes, but only if a handler is attached at that
        ''' moment. Handlers read Result, Error, Cancelled and UserState from the event args.
        ''' </summary>
        Public Event editCompleted As editCompletedEventHandler
        
        Public Event addCompleted As addCompletedEventHandler
        
        Public Event deleteCompleted As deleteCompletedEventHandler
        
        ''' <summary>
        ''' Bare parameter style with literal use makes edit1 itself the SOAP body element named
        ''' edit, not a wrapper around it. Invoke serializes it, posts the request and blocks until
        ''' the reply is deserialized. A SOAP fault or transport error comes out of Invoke as an
        ''' exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("edit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Function edit(<System.Xml.Serialization.XmlElementAttribute("edit", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal edit1 As edit) As <System.Xml.Serialization.XmlElementAttribute("editResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> editResponse
            Dim results() As Object = Me.Invoke("edit", New Object() {edit1})
            ' The reply's single body element, editResponse, arrives as element 0 of the results
            ' array.
            Return CType(results(0),editResponse)
        End Function
        
        Public Overloads Sub editAsync(ByVal edit1 As edit)
            ' Passes a Nothing userState, so completions of overlapping calls made this way can't
            ' be told apart by UserState.
            Me.editAsync(edit1, Nothing)
        End Sub
        
        Public Overloads Sub editAsync(ByVal edit1 As edit, ByVal userState As Object)
            If (Me.editOperationCompleted Is Nothing) Then
                Me.editOperationCompleted = AddressOf Me.OneditOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply arrives, the cached callback runs on the
            ' synchronization context captured at the start of the call, which in a UI application
            ' is the UI thread.
            Me.InvokeAsync("edit", New Object() {edit1}, Me.editOperationCompleted, userState)
        End Sub
        
        Private Sub OneditOperationCompleted(ByVal arg As Object)
            ' editCompletedEvent is the hidden delegate field VB creates for the editCompleted
            ' event. With no handler attached, no event args are built and the outcome of that
            ' call is dropped.
            If (Not (Me.editCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs typed as Object. Its Results,
                ' Error, Cancelled and UserState are copied into the typed args unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent editCompleted(Me, New editCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' add follows the same bare, literal pattern as edit: it sends the add object as the body
        ''' element and expects addResponse back as element 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("add", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Function add(<System.Xml.Serialization.XmlElementAttribute("add", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal add1 As [add]) As <System.Xml.Serialization.XmlElementAttribute("addResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> addResponse
            Dim results() As Object = Me.Invoke("add", New Object() {add1})
            Return CType(results(0),addResponse)
        End Function
        
        Public Overloads Sub addAsync(ByVal add1 As [add])
            Me.addAsync(add1, Nothing)
        End Sub
        
        Public Overloads Sub addAsync(ByVal add1 As [add], ByVal userState As Object)
            If (Me.addOperationCompleted Is Nothing) Then
                Me.addOperationCompleted = AddressOf Me.OnaddOperationCompleted
            End If
            Me.InvokeAsync("add", New Object() {add1}, Me.addOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddOperationCompleted(ByVal arg As Object)
            ' Same guard as the edit callback: the addCompleted outcome is only delivered when a
            ' handler is attached.
            If (Not (Me.addCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addCompleted(Me, New addCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("delete", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Function delete(<System.Xml.Serialization.XmlElementAttribute("delete", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal delete1 As delete) As <System.Xml.Serialization.XmlElementAttribute("deleteResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> deleteResponse
            ' delete mirrors edit and add; on success, element 0 is the deleteResponse.
            Dim results() As Object = Me.Invoke("delete", New Object() {delete1})
            Return CType(results(0),deleteResponse)
        End Function
        
        Public Overloads Sub deleteAsync(ByVal delete1 As delete)
            Me.deleteAsync(delete1, Nothing)
        End Sub
        
        Public Overloads Sub deleteAsync(ByVal delete1 As delete, ByVal userState As Object)
            If (Me.deleteOperationCompleted Is Nothing) Then
                Me.deleteOperationCompleted = AddressOf Me.OndeleteOperationCompleted
            End If
            Me.InvokeAsync("delete", New Object() {delete1}, Me.deleteOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteCompleted(Me, New deleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only to expose the base cancellation. Passing the userState given to an async
        ''' call cancels that pending call; its Completed event then reports Cancelled, and reading
        ''' its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class edit
        
        ''' <summary>
        ''' Request body for edit, sent as the element named edit. Each field is plain text passed
        ''' on unchecked, and a field left as Nothing is written as a nil element because of
        ''' IsNullable.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        Private statusField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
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
        ''' status is free text; no accepted values are enforced on this side.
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class deleteResponse
        
        ''' <summary>
        ''' Nothing when the reply's deleteResult element is nil or absent, so check it before
        ''' reading message or success.
        ''' </summary>
        Private deleteResultField As RegistrationResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property deleteResult() As RegistrationResult
            Get
                Return Me.deleteResultField
            End Get
            Set
                Me.deleteResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class RegistrationResult
        
        ''' <summary>
        ''' Shared result type for all three operations, serialized in the separate views namespace
        ''' instead of the registration namespace.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Together with successFieldSpecified, this gives success three states: element absent,
        ''' element nil, or a true or false value.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        Private successFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When reading, XmlSerializer sets successSpecified to True if a success element is
        ''' present. A nil element then leaves success as Nothing, while an element containing true
        ''' gives True. When writing, success is emitted only if successSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. XmlSerializer recognizes the member name
        ''' followed by Specified and uses it as the presence flag, so setting success alone does
        ''' not send it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class delete
        
        ''' <summary>
        ''' Request body for delete: the same credential and taxpayer_id fields as edit, without
        ''' status.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class addResponse
        
        ''' <summary>
        ''' Nothing when addResult is nil or absent in the reply.
        ''' </summary>
        Private addResultField As RegistrationResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property addResult() As RegistrationResult
            Get
                Return Me.addResultField
            End Get
            Set
                Me.addResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class [add]
        
        ''' <summary>
        ''' Request body for add: the edit fields except status, plus coupon and added, all sent as
        ''' given.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        Private couponField As String
        
        Private addedField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property coupon() As String
            Get
                Return Me.couponField
            End Get
            Set
                Me.couponField = value
            End Set
        End Property
        
        ''' <summary>
        ''' added is a String, so whatever format the service expects must be produced by the
        ''' caller; nothing here formats or checks it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property added() As String
            Get
                Return Me.addedField
            End Get
            Set
                Me.addedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class editResponse
        
        ''' <summary>
        ''' Nothing when editResult is nil or absent in the reply.
        ''' </summary>
        Private editResultField As RegistrationResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property editResult() As RegistrationResult
            Get
                Return Me.editResultField
            End Get
            Set
                Me.editResultField = value
            End Set
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class editCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Array copied from InvokeCompletedEventArgs.Results by the client's completion callback;
        ''' Result reads element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As editResponse
            Get
                ' Throws for a failed or cancelled call before the cast, so read Result only when
                ' Error is Nothing and Cancelled is False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),editResponse)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class addCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array as received; nothing is cast until Result is read.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As addResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to addResponse only after the error and cancellation check
                ' passes.
                Return CType(Me.results(0),addResponse)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class deleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As deleteResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same order for delete: rethrow first, then cast element 0 to deleteResponse.
                Return CType(Me.results(0),deleteResponse)
            End Get
        End Property
    End Class
    
End Namespace
