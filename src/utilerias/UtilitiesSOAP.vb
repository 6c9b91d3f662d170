' Client proxy for a SOAP utilities service, built on SoapHttpClientProtocol, together with the
' request and result classes it sends and receives. Each operation (datetime, report_total,
' report_uuid, get_xml) has a blocking method that calls Invoke and a pair of Async methods that
' call InvokeAsync. The completion callback of each Async call turns InvokeCompletedEventArgs into
' a typed event. The endpoint is read at construction. Url and UseDefaultCredentials are shadowed
' so that default credentials, switched on automatically for a localhost endpoint, are switched
' off again when the URL moves elsewhere, unless the caller chose them explicitly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace utilerias
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class UtilitiesSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation. Each is created on the first asynchronous call
        ''' and reused afterwards, so repeated calls don't allocate a new delegate each time.
        ''' </summary>
        Private datetimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_totalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_uuidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_xmlOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when construction found a
        ''' non-local endpoint. It is false only after the constructor switched default credentials
        ''' on by itself for a localhost URL. The Url setter reads it to decide whether it may undo
        ''' that automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the DLLZaltafen_utilerias_UtilitiesSOAP application setting,
            ' so configuration decides where every request goes.
            Me.Url = My.MySettings.Default.DLLZaltafen_utilerias_UtilitiesSOAP
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' marks the choice as explicit. The next line must follow it to clear that mark
                ' and record the choice as automatic. Swapping the two lines would leave the flag
                ' true and stop the Url setter from ever undoing it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a move away from a local endpoint can reverse the
        ''' credentials choice made automatically in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used so that the explicit flag is not set. Moving back to
                    ' localhost later does not switch default credentials on again, because only
                    ' the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment, true or false, records that the caller chose
        ''' explicitly. The Url setter then leaves the value alone.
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
        
        '''<remarks/>
        Public Event datetimeCompleted As datetimeCompletedEventHandler
        
        '''<remarks/>
        Public Event report_totalCompleted As report_totalCompletedEventHandler
        
        '''<remarks/>
        Public Event report_uuidCompleted As report_uuidCompletedEventHandler
        
        '''<remarks/>
        Public Event get_xmlCompleted As get_xmlCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("datetime", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function datetime(<System.Xml.Serialization.XmlElementAttribute("datetime", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal datetime1 As datetime) As <System.Xml.Serialization.XmlElementAttribute("datetimeResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> datetimeResponse
            ' Invoke serializes the argument as the whole body element (Literal use, Bare
            ' parameter style) and returns the deserialized response at index 0. A SOAP fault
            ' surfaces as a SoapException thrown from here, not as a return value.
            Dim results() As Object = Me.Invoke("datetime", New Object() {datetime1})
            Return CType(results(0),datetimeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime)
            ' Passes Nothing as userState, so this call has no token of its own to tell it apart
            ' in the completed event.
            Me.datetimeAsync(datetime1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime, ByVal userState As Object)
            If (Me.datetimeOperationCompleted Is Nothing) Then
                Me.datetimeOperationCompleted = AddressOf Me.OndatetimeOperationCompleted
            End If
            ' InvokeAsync returns at once. On completion it calls OndatetimeOperationCompleted
            ' through the stored callback and hands userState back unchanged.
            Me.InvokeAsync("datetime", New Object() {datetime1}, Me.datetimeOperationCompleted, userState)
        End Sub
        
        Private Sub OndatetimeOperationCompleted(ByVal arg As Object)
            ' The implicit datetimeCompletedEvent field that Visual Basic declares for the event
            ' is Nothing when nobody has subscribed. The result is then dropped without building
            ' event arguments, so subscribe before calling datetimeAsync.
            If (Not (Me.datetimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through, so a failed or cancelled call still
                ' raises the event, and the handler is responsible for checking them.
                RaiseEvent datetimeCompleted(Me, New datetimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_total", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_total(<System.Xml.Serialization.XmlElementAttribute("report_total", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_total1 As report_total) As <System.Xml.Serialization.XmlElementAttribute("report_totalResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_totalResponse
            ' Same request and response pattern as datetime: one body element goes out, and
            ' results(0) is cast to report_totalResponse.
            Dim results() As Object = Me.Invoke("report_total", New Object() {report_total1})
            Return CType(results(0),report_totalResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total)
            Me.report_totalAsync(report_total1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total, ByVal userState As Object)
            If (Me.report_totalOperationCompleted Is Nothing) Then
                Me.report_totalOperationCompleted = AddressOf Me.Onreport_totalOperationCompleted
            End If
            ' As with datetime, the shared delegate routes completion to
            ' Onreport_totalOperationCompleted, which raises report_totalCompleted only if a
            ' handler is attached.
            Me.InvokeAsync("report_total", New Object() {report_total1}, Me.report_totalOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_totalOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_totalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_totalCompleted(Me, New report_totalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_uuid", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_uuid(<System.Xml.Serialization.XmlElementAttribute("report_uuid", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_uuid1 As report_uuid) As <System.Xml.Serialization.XmlElementAttribute("report_uuidResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_uuidResponse
            ' Returns a report_uuidResponse whose report_uuidResult holds the invoices array and
            ' an error string.
            Dim results() As Object = Me.Invoke("report_uuid", New Object() {report_uuid1})
            Return CType(results(0),report_uuidResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid)
            Me.report_uuidAsync(report_uuid1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid, ByVal userState As Object)
            If (Me.report_uuidOperationCompleted Is Nothing) Then
                Me.report_uuidOperationCompleted = AddressOf Me.Onreport_uuidOperationCompleted
            End If
            ' The completion raises report_uuidCompleted, carrying the userState given here.
            Me.InvokeAsync("report_uuid", New Object() {report_uuid1}, Me.report_uuidOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_uuidOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_uuidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_uuidCompleted(Me, New report_uuidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_xml", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_xml(<System.Xml.Serialization.XmlElementAttribute("get_xml", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal get_xml1 As get_xml) As <System.Xml.Serialization.XmlElementAttribute("get_xmlResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> get_xmlResponse
            ' Returns a get_xmlResponse wrapping an XMLResult, whose xml and error members are
            ' both strings.
            Dim results() As Object = Me.Invoke("get_xml", New Object() {get_xml1})
            Return CType(results(0),get_xmlResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml)
            Me.get_xmlAsync(get_xml1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml, ByVal userState As Object)
            If (Me.get_xmlOperationCompleted Is Nothing) Then
                Me.get_xmlOperationCompleted = AddressOf Me.Onget_xmlOperationCompleted
            End If
            ' The completion runs Onget_xmlOperationCompleted, which drops the result when
            ' get_xmlCompleted has no handlers.
            Me.InvokeAsync("get_xml", New Object() {get_xml1}, Me.get_xmlOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_xmlOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_xmlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_xmlCompleted(Me, New get_xmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadowed only to pass userState through. It cancels the pending asynchronous call
            ' started with that same userState, so callers that want to cancel must pass a
            ' distinct userState to the Async overload.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost, in any letter case, and its port
        ''' is 1024 or above. Nothing or String.Empty is never treated as local.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string. The
            ' constructor always parses the configured URL here, so a bad setting makes
            ' construction fail.
            Dim wsUri As System.Uri = New System.Uri(url)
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class datetime
        
        ''' <summary>
        ''' Request for the datetime operation, carrying only credentials. Both are elements and are
        ''' written as nil when Nothing.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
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
    Public Class XMLResult
        
        ''' <summary>
        ''' XMLResult returns the document as a string next to an error string. Like the stamping
        ''' acknowledgement, the type is declared in apps.services.soap.core.views, not in the
        ''' utilities namespace.
        ''' </summary>
        Private xmlField As String
        
        ''' <summary>
        ''' The property is written [error] because Error is a Visual Basic keyword. The serialized
        ''' element name is still error.
        ''' </summary>
        Private errorField As String
        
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
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class get_xmlResponse
        
        ''' <summary>
        ''' Nothing when the response held a nil get_xmlResult element or none at all.
        ''' </summary>
        Private get_xmlResultField As XMLResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property get_xmlResult() As XMLResult
            Get
                Return Me.get_xmlResultField
            End Get
            Set
                Me.get_xmlResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class get_xml
        
        ''' <summary>
        ''' Request for get_xml: credentials plus uuid and taxpayer_id. All four are elements, and
        ''' each Nothing value is sent as nil rather than left out.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private uuidField As String
        
        Private taxpayer_idField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportUUID
        
        ''' <summary>
        ''' date is a nullable Date. XmlSerializer pairs it with dateSpecified by name, and that
        ''' flag decides whether the date element is written at all.
        ''' </summary>
        Private dateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' When dateSpecified is false, the date element is left out even if a value is set. When
        ''' it is true and date is Nothing, a nil element is written. On reading, the serializer
        ''' sets the flag to true only if the element was present.
        ''' </summary>
        Private dateFieldSpecified As Boolean
        
        Private uuidField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As System.Nullable(Of Date)
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportUUIDResult
        
        ''' <summary>
        ''' invoices maps to a wrapper element with one ReportUUID per item. Nothing becomes a nil
        ''' wrapper and a zero-length array becomes an empty one, so readers must handle both.
        ''' </summary>
        Private invoicesField() As ReportUUID
        
        ''' <summary>
        ''' error is a string member of a normal result, returned to the caller rather than thrown.
        ''' </summary>
        Private errorField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property invoices() As ReportUUID()
            Get
                Return Me.invoicesField
            End Get
            Set
                Me.invoicesField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_uuidResponse
        
        ''' <summary>
        ''' Wrapper returned by report_uuid. It is Nothing if the response carried no
        ''' report_uuidResult, so check it before reading invoices.
        ''' </summary>
        Private report_uuidResultField As ReportUUIDResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_uuidResult() As ReportUUIDResult
            Get
                Return Me.report_uuidResultField
            End Get
            Set
                Me.report_uuidResultField = value
            End Set
        End Property
    End Class
    
End Namespace
