' Calls a remote SOAP cancellation service and defines the XML-serializable request and response
' types exchanged with it. CancelSOAP exposes four operations. Each has a blocking method that
' passes one request object to Invoke and casts the first result. Each also has an async pair that
' starts InvokeAsync with a lazily created callback, which turns the completion into a typed
' event. Request classes such as cancel, out_cancel and get_receipt carry credentials and payload,
' while response wrappers such as out_cancelResponse and get_receiptResponse hold result objects
' like CancelaCFDResult and ReceiptResult. The shadowed Url and UseDefaultCredentials properties
' share one flag, so default credentials granted automatically for a localhost endpoint are
' withdrawn when the client is pointed elsewhere, unless the caller chose them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cancel
    
    ''' <summary>
    ''' Each operation uses the document-literal bare style. The request object is sent as the
    ''' single body element, and the single response element is read back, so the request classes
    ''' below define the whole message body for their operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class CancelSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates, one per operation, stay Nothing until the first async call of that
        ''' operation. After that they are reused for every later call on this instance.
        ''' </summary>
        Private cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private query_pending_cancellationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_receiptOperationCompleted As System.Threading.SendOrPostCallback
        
        Private out_cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only while default credentials were switched on by the constructor
        ''' for a localhost endpoint, and the Url setter reads it to decide whether it may switch
        ''' them off again. Any assignment through the shadowed UseDefaultCredentials sets it to
        ''' True for the life of the instance.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The address comes from the application-scoped setting DLLZaltafen_cancel_CancelSOAP,
            ' so the config file can replace the compiled-in default. The setting
            ' DLLZaltafen_cancelacion_CancelSOAP holds a different address and is not read here.
            Me.Url = Global.DLLZaltafen.My.MySettings.Default.DLLZaltafen_cancel_CancelSOAP
            ' A localhost endpoint on port 1024 or higher gets the process's default credentials
            ' automatically. The flag stays False, so this choice counts as implicit and the Url
            ' setter can undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set True although nothing was chosen. This
                ' makes the Url setter leave UseDefaultCredentials untouched for this instance
                ' from now on.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so this logic only runs when the property is reached
        ''' through a CancelSOAP-typed reference. A reference typed as the base class sets the base
        ''' Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Drops the implicit credentials only when moving from a local endpoint to a
                ' non-local one. Example: built against localhost on port 8080,
                ' UseDefaultCredentials is True and the flag False; assigning a remote host makes
                ' all three tests true, so credentials go off. Assigning another localhost port
                ' keeps them, and so does any move after the caller set UseDefaultCredentials. The
                ' value test is short-circuited, so the new address is parsed only when the first
                ' two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last because the test above must see the old address in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any caller assignment, even of the value already in place, marks the choice as
                ' explicit, so later Url changes never override it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event cancelCompleted As cancelCompletedEventHandler
        
        '''<remarks/>
        Public Event query_pending_cancellationCompleted As query_pending_cancellationCompletedEventHandler
        
        '''<remarks/>
        Public Event get_receiptCompleted As get_receiptCompletedEventHandler
        
        '''<remarks/>
        Public Event out_cancelCompleted As out_cancelCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancel(<System.Xml.Serialization.XmlElementAttribute("cancel", Namespace:="http://facturacion.zaltafen.com/cancel")> ByVal cancel1 As cancel) As <System.Xml.Serialization.XmlElementAttribute("cancelResponse", Namespace:="http://facturacion.zaltafen.com/cancel")> cancelResponse
            ' Invoke serializes cancel1 as the cancel element, posts it and returns the
            ' deserialized response parts. With the bare style the first entry is the
            ' cancelResponse. SOAP faults and transport errors come out of this call as
            ' exceptions, not as a result.
            Dim results() As Object = Me.Invoke("cancel", New Object() {cancel1})
            Return CType(results(0),cancelResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cancelAsync(ByVal cancel1 As cancel)
            ' Passes Nothing as the user state, so the UserState seen by the cancelCompleted
            ' handler is Nothing.
            Me.cancelAsync(cancel1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cancelAsync(ByVal cancel1 As cancel, ByVal userState As Object)
            ' The delegate is built once and cached in the field, so repeated async calls reuse
            ' the same callback instead of creating a new one each time.
            If (Me.cancelOperationCompleted Is Nothing) Then
                Me.cancelOperationCompleted = AddressOf Me.OncancelOperationCompleted
            End If
            ' Returns at once. When the call ends, the base class calls the cached delegate with
            ' an InvokeCompletedEventArgs that holds the results, error, cancellation flag and
            ' this userState.
            Me.InvokeAsync("cancel", New Object() {cancel1}, Me.cancelOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelOperationCompleted(ByVal arg As Object)
            ' cancelCompletedEvent is the hidden delegate field VB creates for the cancelCompleted
            ' event. With no handler attached, the result, including any error, is dropped without
            ' notice.
            If (Not (Me.cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed over as received. When Error
                ' is set or Cancelled is True, the Results array carries no usable response, so
                ' handlers need to check those first.
                RaiseEvent cancelCompleted(Me, New cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending_cancellation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending_cancellation(<System.Xml.Serialization.XmlElementAttribute("query_pending_cancellation", Namespace:="http://facturacion.zaltafen.com/cancel")> ByVal query_pending_cancellation1 As query_pending_cancellation) As <System.Xml.Serialization.XmlElementAttribute("query_pending_cancellationResponse", Namespace:="http://facturacion.zaltafen.com/cancel")> query_pending_cancellationResponse
            ' Same pattern as cancel: one bare element goes out and the first result is cast to
            ' query_pending_cancellationResponse. A response of another type would make the CType
            ' throw InvalidCastException.
            Dim results() As Object = Me.Invoke("query_pending_cancellation", New Object() {query_pending_cancellation1})
            Return CType(results(0),query_pending_cancellationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation)
            Me.query_pending_cancellationAsync(query_pending_cancellation1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation, ByVal userState As Object)
            ' Created lazily and cached exactly like the cancel callback.
            If (Me.query_pending_cancellationOperationCompleted Is Nothing) Then
                Me.query_pending_cancellationOperationCompleted = AddressOf Me.Onquery_pending_cancellationOperationCompleted
            End If
            ' Concurrent calls of this operation on one instance share this single callback. The
            ' userState passed here is the only thing that tells their completions apart.
            Me.InvokeAsync("query_pending_cancellation", New Object() {query_pending_cancellation1}, Me.query_pending_cancellationOperationCompleted, userState)
        End Sub
        
        Private Sub Onquery_pending_cancellationOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion, and any error it carries, is discarded.
            If (Not (Me.query_pending_cancellationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent query_pending_cancellationCompleted(Me, New query_pending_cancellationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_receipt", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_receipt(<System.Xml.Serialization.XmlElementAttribute("get_receipt", Namespace:="http://facturacion.zaltafen.com/cancel")> ByVal get_receipt1 As get_receipt) As <System.Xml.Serialization.XmlElementAttribute("get_receiptResponse", Namespace:="http://facturacion.zaltafen.com/cancel")> get_receiptResponse
            ' Sends the credentials, taxpayer_id, uuid and type of get_receipt1. The ReceiptResult
            ' is returned inside the get_receiptResult property of the wrapper.
            Dim results() As Object = Me.Invoke("get_receipt", New Object() {get_receipt1})
            Return CType(results(0),get_receiptResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt)
            Me.get_receiptAsync(get_receipt1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt, ByVal userState As Object)
            If (Me.get_receiptOperationCompleted Is Nothing) Then
                Me.get_receiptOperationCompleted = AddressOf Me.Onget_receiptOperationCompleted
            End If
            ' Like the other operations, completions from several pending get_receipt calls reach
            ' one handler and can only be matched to their calls by userState.
            Me.InvokeAsync("get_receipt", New Object() {get_receipt1}, Me.get_receiptOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_receiptOperationCompleted(ByVal arg As Object)
            ' No subscriber means the ReceiptResult of an async call is lost.
            If (Not (Me.get_receiptCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_receiptCompleted(Me, New get_receiptCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("out_cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function out_cancel(<System.Xml.Serialization.XmlElementAttribute("out_cancel", Namespace:="http://facturacion.zaltafen.com/cancel")> ByVal out_cancel1 As out_cancel) As <System.Xml.Serialization.XmlElementAttribute("out_cancelResponse", Namespace:="http://facturacion.zaltafen.com/cancel")> out_cancelResponse
            ' Sends the xml byte array instead of a UUID list. The CancelaCFDResult inside
            ' out_cancelResponse carries the per-folio statuses.
            Dim results() As Object = Me.Invoke("out_cancel", New Object() {out_cancel1})
            Return CType(results(0),out_cancelResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel)
            Me.out_cancelAsync(out_cancel1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel, ByVal userState As Object)
            If (Me.out_cancelOperationCompleted Is Nothing) Then
                Me.out_cancelOperationCompleted = AddressOf Me.Onout_cancelOperationCompleted
            End If
            ' Same async pattern as cancel, with the callback created on the first call and reused
            ' afterwards.
            Me.InvokeAsync("out_cancel", New Object() {out_cancel1}, Me.out_cancelOperationCompleted, userState)
        End Sub
        
        Private Sub Onout_cancelOperationCompleted(ByVal arg As Object)
            ' Without an attached out_cancelCompleted handler the result and any error are
            ' dropped.
            If (Not (Me.out_cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent out_cancelCompleted(Me, New out_cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cancelAsync(ByVal userState As Object)
            ' This overload shares the name cancelAsync with the async starter of the cancel
            ' operation. Overload resolution picks the cancel-typed overload for a cancel argument
            ' and this one for anything else, including an Object-typed variable that holds a
            ' cancel. This one asks the base class to cancel the pending call that was started
            ' with the same userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string return False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Text the Uri constructor cannot parse as an absolute address throws
            ' UriFormatException here, which can surface from the constructor or from the Url
            ' setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 8080 gives Port 8080 and host localhost, so True. A URL
            ' with no port takes the scheme default, 80 for http or 443 for https, so False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancel
        
        ''' <summary>
        ''' Request body for the cancel operation: the UUIDS wrapper, credentials, taxpayer_id, the
        ''' cer and key byte arrays and store_pending. Every element-mapped property carries
        ''' IsNullable true, so a property left as Nothing is still written as a nil element rather
        ''' than omitted.
        ''' </summary>
        Private uUIDSField As UUIDS
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' cer and key are written as base64 text because of the base64Binary data type. Callers
        ''' assign raw bytes and the serializer encodes them.
        ''' </summary>
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        ''' <summary>
        ''' store_pending is written only when store_pendingSpecified is True, following the
        ''' XmlSerializer rule for a member paired with a same-named property ending in Specified.
        ''' Setting store_pending alone sends nothing. With the flag True and store_pending Nothing,
        ''' a nil element is sent.
        ''' </summary>
        Private store_pendingField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Ignored by the serializer itself because of XmlIgnore; its only role is to switch the
        ''' store_pending element on or off.
        ''' </summary>
        Private store_pendingFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UUIDS() As UUIDS
            Get
                Return Me.uUIDSField
            End Get
            Set
                Me.uUIDSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property store_pending() As System.Nullable(Of Boolean)
            Get
                Return Me.store_pendingField
            End Get
            Set
                Me.store_pendingField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="apps.services.soap.core.views")>  _
    Public Class UUIDS
        
        ''' <summary>
        ''' Wraps the list of UUID strings. The array is written as a container element with one
        ''' item element per string, and the items use a namespace of their own. A Nothing array
        ''' gives a nil container; an empty array gives a container with no items.
        ''' </summary>
        Private uuidsField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://facturacion.zaltafen.com/cancellation"),  _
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancelResponse
        
        ''' <summary>
        ''' Response wrapper for out_cancel. out_cancelResult is Nothing when the service returns
        ''' that element as nil or leaves it out.
        ''' </summary>
        Private out_cancelResultField As CancelaCFDResult
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="apps.services.soap.core.views")>  _
    Public Class CancelaCFDResult
        
        ''' <summary>
        ''' Every member is copied as the service sent it, with no parsing or validation. Fecha and
        ''' CodEstatus stay plain strings, so callers convert them themselves. Folios holds one
        ''' Folio per returned entry and is Nothing when the element is nil or absent.
        ''' </summary>
        Private foliosField() As Folio
        
        Private acuseField As String
        
        Private fechaField As String
        
        Private rfcEmisorField As String
        
        Private codEstatusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property Folios() As Folio()
            Get
                Return Me.foliosField
            End Get
            Set
                Me.foliosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Acuse() As String
            Get
                Return Me.acuseField
            End Get
            Set
                Me.acuseField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Fecha() As String
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property RfcEmisor() As String
            Get
                Return Me.rfcEmisorField
            End Get
            Set
                Me.rfcEmisorField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="apps.services.soap.core.views")>  _
    Public Class Folio
        
        ''' <summary>
        ''' Pairs one UUID with the EstatusUUID string the service reported for it. Both values are
        ''' taken unchanged from the response.
        ''' </summary>
        Private estatusUUIDField As String
        
        Private uUIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstatusUUID() As String
            Get
                Return Me.estatusUUIDField
            End Get
            Set
                Me.estatusUUIDField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancel
        
        ''' <summary>
        ''' Request body for out_cancel. It has the same credential, taxpayer_id, cer, key and
        ''' store_pending members as cancel, but the UUID list is replaced by this xml byte array,
        ''' which is sent as base64 text.
        ''' </summary>
        Private xmlField() As Byte
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        ''' <summary>
        ''' store_pending follows the same Specified rule as in cancel: without
        ''' store_pendingSpecified set to True the element is not sent at all.
        ''' </summary>
        Private store_pendingField As System.Nullable(Of Boolean)
        
        Private store_pendingFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property store_pending() As System.Nullable(Of Boolean)
            Get
                Return Me.store_pendingField
            End Get
            Set
                Me.store_pendingField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="apps.services.soap.core.views")>  _
    Public Class ReceiptResult
        
        ''' <summary>
        ''' Result carried by get_receiptResponse. Every member is text except success, and none of
        ''' the text is parsed here.
        ''' </summary>
        Private uuidField As String
        
        ''' <summary>
        ''' On deserialization successSpecified becomes True only when the success element was
        ''' present. A False successSpecified therefore means the service sent no success value, not
        ''' that the request failed.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        Private successFieldSpecified As Boolean
        
        Private receiptField As String
        
        Private taxpayer_idField As String
        
        Private errorField As String
        
        Private dateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                Me.successFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property receipt() As String
            Get
                Return Me.receiptField
            End Get
            Set
                Me.receiptField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
                ' The brackets around error and date only escape VB keywords. The XML element
                ' names are plain error and date.
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_receiptResponse
        
        ''' <summary>
        ''' Single-child wrapper around the ReceiptResult. It is Nothing when that child comes back
        ''' nil or absent.
        ''' </summary>
        Private get_receiptResultField As ReceiptResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property get_receiptResult() As ReceiptResult
            Get
                Return Me.get_receiptResultField
            End Get
            Set
                Me.get_receiptResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_receipt
        
        ''' <summary>
        ''' Request body for get_receipt: credentials, taxpayer_id, the uuid to look up and a type
        ''' string. All of these are plain strings with no Specified flags, so each one is always
        ''' written, and any left as Nothing go out as nil elements.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private uuidField As String
        
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
End Namespace
