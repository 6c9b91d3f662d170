' Client side of a SOAP registration service with three operations: edit, add and delete. Each
' operation can be called synchronously, returning its response object, or asynchronously, raising
' a matching completed event. The synchronous path serializes one request object as the SOAP body,
' sends it to Url and casts the single returned element. The asynchronous path starts the call
' with a cached completion callback; that callback wraps the outcome in an event-args object whose
' Result throws if the call failed or was cancelled. The Url and UseDefaultCredentials members
' share one flag so that default credentials sent to a local service are dropped once the address
' moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace registration
    
    ''' <summary>
    ''' Every operation goes through the base protocol's Invoke or InvokeAsync. The operation name
    ''' passed there must match the SoapDocumentMethod attribute on the public method, because the
    ''' base class reads the SOAP action and message shape from that method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class RegistrationSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per asynchronous operation. Each is created on the first async
        ''' call of its operation and then reused for every later call.
        ''' </summary>
        Private editOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local address.
        ''' It becomes true as soon as any code assigns UseDefaultCredentials, and from then on a
        ''' Url change never touches the credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Picks the endpoint from the application settings and decides, from that address alone,
        ''' whether the Windows identity of the caller is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment runs through the shadowed Url setter. MyBase.Url is still unset at
            ' this point, so the local check inside the setter is false and the credentials are
            ' left as they are.
            Me.Url = My.MySettings.Default.DLLZaltafen_registration_RegistrationSOAP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed property also sets the flag to true. The next line
                ' must come after it, putting the flag back to false so the setting counts as
                ' automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address nothing was switched on, and the flag is treated as
                ' explicit. Later Url changes therefore keep whatever the caller sets.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local endpoint can undo the automatic
        ''' default credentials.
        ''' </summary>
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
        ''' Shadowed so that every assignment, even one to the same value, is recorded as an
        ''' explicit choice that the Url setter must respect.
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
        ''' Raised only by the async overloads, on the completion callback. If no handler is
        ''' attached when an async call finishes, its outcome is dropped.
        ''' </summary>
        Public Event editCompleted As editCompletedEventHandler
        
        Public Event addCompleted As addCompletedEventHandler
        
        Public Event deleteCompleted As deleteCompletedEventHandler
        
        ''' <summary>
        ''' Bare parameter style with literal use: the edit object itself becomes the body element
        ''' named "edit", and the reply element "editResponse" is read straight into an
        ''' editResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("edit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function edit(<System.Xml.Serialization.XmlElementAttribute("edit", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal edit1 As edit) As <System.Xml.Serialization.XmlElementAttribute("editResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> editResponse
            ' Invoke blocks until the reply arrives. Transport errors and SOAP faults come out of
            ' this call as exceptions. The results array holds the one return value, so index 0 is
            ' the response.
            Dim results() As Object = Me.Invoke("edit", New Object() {edit1})
            Return CType(results(0),editResponse)
        End Function
        
        Public Overloads Sub editAsync(ByVal edit1 As edit)
            Me.editAsync(edit1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The userState value comes back unchanged in the event args, so a caller
        ''' can match each completion to the call that started it.
        ''' </summary>
        Public Overloads Sub editAsync(ByVal edit1 As edit, ByVal userState As Object)
            ' The delegate is built only once and kept in the field, so repeated calls hand
            ' InvokeAsync the same callback.
            If (Me.editOperationCompleted Is Nothing) Then
                Me.editOperationCompleted = AddressOf Me.OneditOperationCompleted
            End If
            Me.InvokeAsync("edit", New Object() {edit1}, Me.editOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the base class finishes an async edit. The argument is always the
        ''' InvokeCompletedEventArgs that the base class builds, hence the direct cast.
        ''' </summary>
        Private Sub OneditOperationCompleted(ByVal arg As Object)
            ' editCompletedEvent is the hidden delegate field behind the editCompleted event. When
            ' it is Nothing no handler is attached, and the event is skipped.
            If (Not (Me.editCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any error or cancellation is passed along inside the event args rather than
                ' thrown here. It surfaces only when a handler reads Result.
                RaiseEvent editCompleted(Me, New editCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request/response pattern as edit, with the bare "add" body element and an
        ''' "addResponse" reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("add", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function add(<System.Xml.Serialization.XmlElementAttribute("add", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal add1 As add) As <System.Xml.Serialization.XmlElementAttribute("addResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> addResponse
            ' The element at index 0 is the deserialized addResponse; failures are thrown by
            ' Invoke before this cast is reached.
            Dim results() As Object = Me.Invoke("add", New Object() {add1})
            Return CType(results(0),addResponse)
        End Function
        
        Public Overloads Sub addAsync(ByVal add1 As add)
            Me.addAsync(add1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback in addOperationCompleted the same way editAsync does.
        ''' </summary>
        Public Overloads Sub addAsync(ByVal add1 As add, ByVal userState As Object)
            If (Me.addOperationCompleted Is Nothing) Then
                Me.addOperationCompleted = AddressOf Me.OnaddOperationCompleted
            End If
            Me.InvokeAsync("add", New Object() {add1}, Me.addOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises addCompleted only when a handler is attached, carrying the results, error, cancel
        ''' flag and user state.
        ''' </summary>
        Private Sub OnaddOperationCompleted(ByVal arg As Object)
            If (Not (Me.addCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addCompleted(Me, New addCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern again for the bare "delete" body element and its "deleteResponse" reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("delete", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function delete(<System.Xml.Serialization.XmlElementAttribute("delete", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal delete1 As delete) As <System.Xml.Serialization.XmlElementAttribute("deleteResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> deleteResponse
            Dim results() As Object = Me.Invoke("delete", New Object() {delete1})
            Return CType(results(0),deleteResponse)
        End Function
        
        Public Overloads Sub deleteAsync(ByVal delete1 As delete)
            Me.deleteAsync(delete1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback in deleteOperationCompleted, like the other async overloads.
        ''' </summary>
        Public Overloads Sub deleteAsync(ByVal delete1 As delete, ByVal userState As Object)
            If (Me.deleteOperationCompleted Is Nothing) Then
                Me.deleteOperationCompleted = AddressOf Me.OndeleteOperationCompleted
            End If
            Me.InvokeAsync("delete", New Object() {delete1}, Me.deleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises deleteCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OndeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteCompleted(Me, New deleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending async call started with this same
        ''' userState. The matching completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local development service: the host must be
        ''' "localhost" in any letter case and the port must be 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address, or one that is the String.Empty instance, is never local. It
            ' returns false without building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed address. That exception comes
            ' out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for the edit operation: reseller credentials, a taxpayer id and a status, all
    ''' sent as strings. IsNullable means a property left Nothing is written as an empty element
    ''' marked xsi:nil rather than left out.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class edit
        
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
    
    ''' <summary>
    ''' Reply body of delete. Its only element is the RegistrationResult, which is Nothing if the
    ''' reply carried a nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class deleteResponse
        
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
    
    ''' <summary>
    ''' Outcome shared by all three replies. It is serialized in a different XML namespace from the
    ''' request and response wrappers, so the reply's inner elements must use that namespace to be
    ''' read.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegistrationResult
        
        Private messageField As String
        
        ''' <summary>
        ''' Nullable, so a nil element in the reply becomes Nothing rather than False.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Backs successSpecified. XmlSerializer sets it to true on reading when the success
        ''' element is present, and emits success only when it is true.
        ''' </summary>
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
        ''' Left out of the XML by XmlIgnore and matched to success by the "Specified" suffix. A
        ''' caller building this object by hand must set it to true or success is not written.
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
    
    ''' <summary>
    ''' Request body for the delete operation: reseller credentials and the taxpayer id to remove,
    ''' each sent as nil when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class delete
        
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
    
    ''' <summary>
    ''' Reply body of add, holding the RegistrationResult.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addResponse
        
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
    
    ''' <summary>
    ''' Request body for the add operation. Like edit it carries reseller credentials and a taxpayer
    ''' id, plus coupon and added strings; every property is written as a nil element when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class add
        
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
    
    ''' <summary>
    ''' Reply body of edit, holding the RegistrationResult.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class editResponse
        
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
    
    ''' <summary>
    ''' Delivered to editCompleted handlers. Error, Cancelled and UserState come from the base
    ''' AsyncCompletedEventArgs, and the response sits in the results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class editCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array produced by the base class for the finished call. Only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As editResponse
            Get
                ' Throws if the call was cancelled or failed, with any failure carried as the
                ' inner exception. Handlers should check Error or Cancelled first, or catch this.
                Me.RaiseExceptionIfNecessary
                ' Reached only when the call succeeded, so element 0 holds the deserialized
                ' editResponse.
                Return CType(Me.results(0),editResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as editCompletedEventArgs for add: Result rethrows any failure, then casts
    ''' element 0 to addResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As addResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),addResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape for delete: Result rethrows any failure, then casts element 0 to deleteResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class deleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As deleteResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),deleteResponse)
            End Get
        End Property
    End Class
    
End Namespace
