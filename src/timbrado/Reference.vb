' Calls a remote SOAP service over HTTP through four operations (stamp, stamped, quick_stamp,
' query_pending), and declares the XML-serialized request, response and completion-argument
' classes that those calls carry. A blocking call passes its request object to Invoke under the
' operation name and casts the first returned element to the matching response class. The Async
' overloads hand the same request to InvokeAsync with a cached callback, which wraps the outcome
' in a typed event-args object and raises that operation's Completed event. The endpoint address
' comes from application settings in the constructor. The Url and UseDefaultCredentials properties
' share one flag, so credentials switched on automatically for a localhost endpoint are switched
' off again when the address moves to another host, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace timbrado
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class StampSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for asynchronous stamp calls. It is created on the first stampAsync
        ''' call and reused for every later one, and InvokeAsync calls it when a request finishes or
        ''' fails.
        ''' </summary>
        Private stampOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for stampedAsync, created lazily and reused in the same way as the
        ''' stamp delegate above.
        ''' </summary>
        Private stampedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for quick_stampAsync, created lazily on first use and kept for the
        ''' life of the client.
        ''' </summary>
        Private quick_stampOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for query_pendingAsync, created lazily on first use and kept for the
        ''' life of the client.
        ''' </summary>
        Private query_pendingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only in one case: the constructor switched default credentials on by itself
        ''' because the configured address was local. It becomes True once a caller assigns
        ''' UseDefaultCredentials, and it is True from the start when the first address is not
        ''' local. The Url setter may reset credentials only while it is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor must run before Url is assigned, because the shadowed Url
            ' setter reads MyBase.Url and this instance's credential flag.
            MyBase.New
            ' The address is read from application settings and assigned through the shadowed Url
            ' setter below, not directly on the base class.
            Me.Url = My.MySettings.Default.DLLZaltafen_timbrado_StampSOAP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address, the credential choice is treated as already
                ' made. Later Url changes therefore never touch UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property, so the credential rule applies only when assignments go
        ''' through a StampSOAP reference. Code that assigns Url through a SoapHttpClientProtocol
        ''' reference reaches the base setter directly and skips this check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the credentials
                ' were switched on automatically, and the new address is not local. Example:
                ' moving from localhost:8080 to a remote host clears the credentials, while moving
                ' to localhost:9000 leaves them as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes through MyBase rather than Me.UseDefaultCredentials, so the flag
                    ' stays False. Using the shadowed setter would mark the choice as explicit and
                    ' stop any later automatic handling.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check has to compare
                ' the old address with the incoming one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment made through this type records that the caller chose
        ''' the credentials on purpose.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this flag is True, the Url setter no longer changes the credentials,
                ' whatever addresses are assigned afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event stampCompleted As stampCompletedEventHandler
        
        '''<remarks/>
        Public Event stampedCompleted As stampedCompletedEventHandler
        
        '''<remarks/>
        Public Event quick_stampCompleted As quick_stampCompletedEventHandler
        
        '''<remarks/>
        Public Event query_pendingCompleted As query_pendingCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamp(<System.Xml.Serialization.XmlElementAttribute("stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamp1 As stamp) As <System.Xml.Serialization.XmlElementAttribute("stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampResponse
            ' Invoke serializes stamp1 as the whole SOAP body element, because of the literal,
            ' bare style set on the attribute. It deserializes the reply into an array that holds
            ' one element per return value. A SOAP fault from the server surfaces as an exception
            ' thrown here, not as a returned value.
            Dim results() As Object = Me.Invoke("stamp", New Object() {stamp1})
            ' The single return element sits at index 0. It is cast to stampResponse, which wraps
            ' the service's result object.
            Return CType(results(0),stampResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp)
            ' Passes Nothing as the user state, so handlers of stampCompleted receive Nothing in
            ' UserState and cannot tell overlapping calls apart by that value.
            Me.stampAsync(stamp1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp, ByVal userState As Object)
            ' The delegate is built only once. Later calls reuse the same instance instead of
            ' allocating a new one each time.
            If (Me.stampOperationCompleted Is Nothing) Then
                Me.stampOperationCompleted = AddressOf Me.OnstampOperationCompleted
            End If
            ' Returns without waiting. When the request completes, the cached callback runs and
            ' raises stampCompleted, and userState travels unchanged into the event args so the
            ' caller can match the result to its request.
            Me.InvokeAsync("stamp", New Object() {stamp1}, Me.stampOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that InvokeAsync produced, and turns it into the
        ''' typed args that stampCompleted handlers expect.
        ''' </summary>
        Private Sub OnstampOperationCompleted(ByVal arg As Object)
            ' stampCompletedEvent is the backing delegate that Visual Basic creates for the
            ' stampCompleted event. When no handler is attached, the outcome is dropped without
            ' building any args.
            If (Not (Me.stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are not thrown here. They are carried in the args and
                ' rethrown only when a handler reads Result.
                RaiseEvent stampCompleted(Me, New stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamped", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamped(<System.Xml.Serialization.XmlElementAttribute("stamped", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamped1 As stamped) As <System.Xml.Serialization.XmlElementAttribute("stampedResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampedResponse
            ' Follows the same path as stamp, but the request element is named "stamped" and the
            ' reply is read as stampedResponse.
            Dim results() As Object = Me.Invoke("stamped", New Object() {stamped1})
            ' Index 0 holds the single deserialized stampedResponse element.
            Return CType(results(0),stampedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped)
            ' Starts the call with a Nothing user state, so handlers see Nothing in UserState.
            Me.stampedAsync(stamped1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped, ByVal userState As Object)
            ' Builds the completion delegate for stamped on the first call only.
            If (Me.stampedOperationCompleted Is Nothing) Then
                Me.stampedOperationCompleted = AddressOf Me.OnstampedOperationCompleted
            End If
            ' Queues the stamped request and returns at once. The outcome arrives later through
            ' stampedCompleted.
            Me.InvokeAsync("stamped", New Object() {stamped1}, Me.stampedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped completion argument into stampedCompletedEventArgs, provided a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnstampedOperationCompleted(ByVal arg As Object)
            ' The check reads the event's backing delegate directly, so nothing is allocated when
            ' no listener is attached.
            If (Not (Me.stampedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any server or transport error travels in the args and is thrown only when a
                ' handler reads Result.
                RaiseEvent stampedCompleted(Me, New stampedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("quick_stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function quick_stamp(<System.Xml.Serialization.XmlElementAttribute("quick_stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal quick_stamp1 As quick_stamp) As <System.Xml.Serialization.XmlElementAttribute("quick_stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> quick_stampResponse
            ' Sends a quick_stamp request whose body holds the request object serialized as the
            ' bare "quick_stamp" element.
            Dim results() As Object = Me.Invoke("quick_stamp", New Object() {quick_stamp1})
            ' The reply's first element is cast to quick_stampResponse. Its payload is an
            ' AcuseRecepcionCFDI, the same result class that stamp and stamped return.
            Return CType(results(0),quick_stampResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp)
            ' Starts the call with a Nothing user state, so handlers see Nothing in UserState.
            Me.quick_stampAsync(quick_stamp1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp, ByVal userState As Object)
            ' Creates the quick_stamp completion delegate once and keeps it for later calls.
            If (Me.quick_stampOperationCompleted Is Nothing) Then
                Me.quick_stampOperationCompleted = AddressOf Me.Onquick_stampOperationCompleted
            End If
            ' Returns at once. The result arrives through quick_stampCompleted together with the
            ' supplied userState.
            Me.InvokeAsync("quick_stamp", New Object() {quick_stamp1}, Me.quick_stampOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped completion argument into quick_stampCompletedEventArgs when a
        ''' listener exists.
        ''' </summary>
        Private Sub Onquick_stampOperationCompleted(ByVal arg As Object)
            ' Skips the args allocation when the backing delegate of quick_stampCompleted is
            ' Nothing, meaning no handler is attached.
            If (Not (Me.quick_stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors stay inside the args object until a handler reads Result.
                RaiseEvent quick_stampCompleted(Me, New quick_stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending(<System.Xml.Serialization.XmlElementAttribute("query_pending", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal query_pending1 As query_pending) As <System.Xml.Serialization.XmlElementAttribute("query_pendingResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> query_pendingResponse
            ' Unlike the other three operations, the reply is a query_pendingResponse, which wraps
            ' a QueryPendingResult made up entirely of string fields.
            Dim results() As Object = Me.Invoke("query_pending", New Object() {query_pending1})
            ' The single response element is taken from index 0 of the deserialized results.
            Return CType(results(0),query_pendingResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending)
            ' Starts the call with a Nothing user state, so handlers see Nothing in UserState.
            Me.query_pendingAsync(query_pending1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending, ByVal userState As Object)
            ' Creates the query_pending completion delegate once and keeps it for later calls.
            If (Me.query_pendingOperationCompleted Is Nothing) Then
                Me.query_pendingOperationCompleted = AddressOf Me.Onquery_pendingOperationCompleted
            End If
            ' Returns at once. The completion raises query_pendingCompleted with the supplied
            ' userState.
            Me.InvokeAsync("query_pending", New Object() {query_pending1}, Me.query_pendingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped completion argument into query_pendingCompletedEventArgs when a
        ''' listener exists.
        ''' </summary>
        Private Sub Onquery_pendingOperationCompleted(ByVal arg As Object)
            ' Checks the backing delegate of query_pendingCompleted so that no args are built when
            ' nobody is listening.
            If (Not (Me.query_pendingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any error or cancellation is kept in the args and rethrown only when a handler
                ' reads Result.
                RaiseEvent query_pendingCompleted(Me, New query_pendingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with this same userState. The
            ' matching Completed event then reports Cancelled, and reading Result on it throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty input count as not local and return before any parsing is
            ' attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a relative or malformed address. Because the
            ' constructor and the Url setter both call this method, such a value fails the
            ' assignment itself.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port falls back to the scheme's default when the address names no port, so a
            ' plain http address yields 80 and fails the test.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class stamp
        
        ''' <summary>
        ''' The document to send, held as raw bytes. The serializer writes it as base64 text inside
        ''' the xml element.
        ''' </summary>
        Private xmlField() As Byte
        
        ''' <summary>
        ''' Because the element is nillable, a Nothing value is written as an element marked xsi:nil
        ''' instead of being left out.
        ''' </summary>
        Private usernameField As String
        
        ''' <summary>
        ''' Sent as a plain text element inside the SOAP body next to username, with the same
        ''' nillable handling.
        ''' </summary>
        Private passwordField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class QueryPendingResult
        
        ''' <summary>
        ''' Every field in this result class is a string, including attempts, next_attempt and date.
        ''' Callers must parse those values themselves, and the serializer does no type checking on
        ''' them.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' Returned as a string. This differs from the requests, where xml travels as base64 bytes.
        ''' </summary>
        Private xmlField As String
        
        Private uuidField As String
        
        Private uuid_statusField As String
        
        ''' <summary>
        ''' Kept exactly as the service sent it. No date or number conversion happens here.
        ''' </summary>
        Private next_attemptField As String
        
        ''' <summary>
        ''' A string, so a non-numeric or empty value deserializes without error.
        ''' </summary>
        Private attemptsField As String
        
        Private errorField As String
        
        Private dateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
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
        Public Property uuid_status() As String
            Get
                Return Me.uuid_statusField
            End Get
            Set
                Me.uuid_statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property next_attempt() As String
            Get
                Return Me.next_attemptField
            End Get
            Set
                Me.next_attemptField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property attempts() As String
            Get
                Return Me.attemptsField
            End Get
            Set
                Me.attemptsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class query_pendingResponse
        
        ''' <summary>
        ''' Holds the single child element of the query_pending reply. It is Nothing when the reply
        ''' carries that element as nil or leaves it out.
        ''' </summary>
        Private query_pendingResultField As QueryPendingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property query_pendingResult() As QueryPendingResult
            Get
                Return Me.query_pendingResultField
            End Get
            Set
                Me.query_pendingResultField = value
            End Set
        End Property
    End Class
End Namespace

'Types of the production client, stamp.StampSOAP (src/stamp/StampSOAP.vb). The demo client's are in StampTypes.vb.
Namespace stamp
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class QueryPendingResult
        
        ''' <summary>
        ''' This has the same shape as DLLZaltafen.timbrado.QueryPendingResult but is a distinct
        ''' type, so an instance of one cannot be assigned to the other.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' This type is serialized from the "apps.services.soap.core.views" namespace, unlike the
        ''' request and response wrappers, which use the service's own stamp namespace.
        ''' </summary>
        Private xmlField As String
        
        Private uuidField As String
        
        Private uuid_statusField As String
        
        Private next_attemptField As String
        
        Private attemptsField As String
        
        ''' <summary>
        ''' A service-side message carried as data. It does not raise an exception when the reply is
        ''' deserialized.
        ''' </summary>
        Private errorField As String
        
        Private dateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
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
        Public Property uuid_status() As String
            Get
                Return Me.uuid_statusField
            End Get
            Set
                Me.uuid_statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property next_attempt() As String
            Get
                Return Me.next_attemptField
            End Get
            Set
                Me.next_attemptField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property attempts() As String
            Get
                Return Me.attemptsField
            End Get
            Set
                Me.attemptsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class query_pendingResponse
        
        ''' <summary>
        ''' The query_pending reply wrapper in this namespace. Its result property is typed to the
        ''' QueryPendingResult declared just above.
        ''' </summary>
        Private query_pendingResultField As QueryPendingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property query_pendingResult() As QueryPendingResult
            Get
                Return Me.query_pendingResultField
            End Get
            Set
                Me.query_pendingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class query_pending
        
        ''' <summary>
        ''' Like the other requests, query_pending carries the credentials inside the message body,
        ''' not in HTTP headers.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' Sent next to the credentials. As a nillable element, Nothing is written as xsi:nil
        ''' rather than left out.
        ''' </summary>
        Private uuidField As String
        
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
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class quick_stampResponse
        
        ''' <summary>
        ''' Wrapper for the quick_stamp reply. Its single nillable child is deserialized into
        ''' AcuseRecepcionCFDI.
        ''' </summary>
        Private quick_stampResultField As AcuseRecepcionCFDI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property quick_stampResult() As AcuseRecepcionCFDI
            Get
                Return Me.quick_stampResultField
            End Get
            Set
                Me.quick_stampResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class AcuseRecepcionCFDI
        
        ''' <summary>
        ''' The result returned by stamp, stamped and quick_stamp. It holds the returned xml and
        ''' identifiers as well as faultcode and faultstring fields, all as strings.
        ''' </summary>
        Private xmlField As String
        
        Private uUIDField As String
        
        Private faultstringField As String
        
        Private fechaField As String
        
        Private codEstatusField As String
        
        ''' <summary>
        ''' faultcode and faultstring are ordinary elements of a normal reply. When they are filled,
        ''' Invoke does not throw, so callers must inspect them directly.
        ''' </summary>
        Private faultcodeField As String
        
        Private satSealField As String
        
        ''' <summary>
        ''' XmlArray serializes this as a wrapper element with one child per Incidencia. Nothing is
        ''' written as a nil wrapper and an empty array as an empty wrapper, so the two states
        ''' remain distinguishable.
        ''' </summary>
        Private incidenciasField() As Incidencia
        
        Private noCertificadoSATField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property faultstring() As String
            Get
                Return Me.faultstringField
            End Get
            Set
                Me.faultstringField = value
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
        Public Property CodEstatus() As String
            Get
                Return Me.codEstatusField
            End Get
            Set
                Me.codEstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property faultcode() As String
            Get
                Return Me.faultcodeField
            End Get
            Set
                Me.faultcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property SatSeal() As String
            Get
                Return Me.satSealField
            End Get
            Set
                Me.satSealField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property Incidencias() As Incidencia()
            Get
                Return Me.incidenciasField
            End Get
            Set
                Me.incidenciasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NoCertificadoSAT() As String
            Get
                Return Me.noCertificadoSATField
            End Get
            Set
                Me.noCertificadoSATField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class Incidencia
        
        ''' <summary>
        ''' Every field of an Incidencia entry is a string. Identifiers, error codes and
        ''' registration dates are passed through without parsing.
        ''' </summary>
        Private idIncidenciaField As String
        
        Private uuidField As String
        
        Private codigoErrorField As String
        
        Private workProcessIdField As String
        
        Private mensajeIncidenciaField As String
        
        Private rfcEmisorField As String
        
        Private noCertificadoPacField As String
        
        ''' <summary>
        ''' Kept as the text the service sent. No date conversion is applied.
        ''' </summary>
        Private fechaRegistroField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property IdIncidencia() As String
            Get
                Return Me.idIncidenciaField
            End Get
            Set
                Me.idIncidenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodigoError() As String
            Get
                Return Me.codigoErrorField
            End Get
            Set
                Me.codigoErrorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property WorkProcessId() As String
            Get
                Return Me.workProcessIdField
            End Get
            Set
                Me.workProcessIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property MensajeIncidencia() As String
            Get
                Return Me.mensajeIncidenciaField
            End Get
            Set
                Me.mensajeIncidenciaField = value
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
        Public Property NoCertificadoPac() As String
            Get
                Return Me.noCertificadoPacField
            End Get
            Set
                Me.noCertificadoPacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FechaRegistro() As String
            Get
                Return Me.fechaRegistroField
            End Get
            Set
                Me.fechaRegistroField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class quick_stamp
        
        ''' <summary>
        ''' The same three members as the stamp request, but a separate class serialized under the
        ''' "quick_stamp" element name.
        ''' </summary>
        Private xmlField() As Byte
        
        ''' <summary>
        ''' Nillable, like the other request members, so a Nothing value is written as xsi:nil.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class stampedResponse
        
        ''' <summary>
        ''' Wrapper for the stamped reply. Its payload is the same AcuseRecepcionCFDI type that the
        ''' other stamping operations return.
        ''' </summary>
        Private stampedResultField As AcuseRecepcionCFDI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stampedResult() As AcuseRecepcionCFDI
            Get
                Return Me.stampedResultField
            End Get
            Set
                Me.stampedResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class stamped
        
        ''' <summary>
        ''' The document bytes for the stamped request, written as base64 text.
        ''' </summary>
        Private xmlField() As Byte
        
        Private usernameField As String
        
        Private passwordField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Partial Public Class stampResponse
        
        ''' <summary>
        ''' Wrapper for the stamp reply. The blocking stamp function returns it directly, and the
        ''' async path returns it through stampCompletedEventArgs.Result.
        ''' </summary>
        Private stampResultField As AcuseRecepcionCFDI
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stampResult() As AcuseRecepcionCFDI
            Get
                Return Me.stampResultField
            End Get
            Set
                Me.stampResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class stampCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array taken from InvokeCompletedEventArgs.Results. Index 0 is the response,
        ''' and it is meaningful only when the call succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the client's completion handler, can
        ''' construct these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As stampResponse
            Get
                ' Throws before the cast when the call failed or was cancelled: the stored error
                ' is wrapped in a TargetInvocationException, and a cancelled call raises
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Reached only on success, so the results array holds the deserialized
                ' stampResponse at index 0.
                Return CType(Me.results(0),stampResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class stampedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results array from the completed stamped call. Read it only after
        ''' RaiseExceptionIfNecessary has passed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class stores the error, the cancelled flag and userState, and this class keeps
        ''' the raw results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As stampedResponse
            Get
                ' Rethrows a failure or cancellation of the stamped call before any result is
                ' read.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the stampedResponse after a successful call.
                Return CType(Me.results(0),stampedResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class quick_stampCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results array from the completed quick_stamp call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by Onquick_stampOperationCompleted from the library's untyped completion args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As quick_stampResponse
            Get
                ' Rethrows the stored error, or reports cancellation, before any result is read.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the quick_stampResponse after a successful call.
                Return CType(Me.results(0),quick_stampResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class query_pendingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results array from the completed query_pending call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class keeps the error, the cancelled flag and userState, and this class stores
        ''' the results for the typed Result accessor.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As query_pendingResponse
            Get
                ' Throws on failure or cancellation, so Result never returns a value from a failed
                ' query_pending call.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the query_pendingResponse, which wraps the string-only
                ' QueryPendingResult.
                Return CType(Me.results(0),query_pendingResponse)
            End Get
        End Property
    End Class
End Namespace
