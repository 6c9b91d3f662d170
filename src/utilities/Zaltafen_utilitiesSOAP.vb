' Calls a SOAP service through four operations, each available as a blocking call or as an
' event-based async call, and defines the request and result classes for datetime and get_xml. A
' blocking call passes its request to the base Invoke, which serializes it as the whole SOAP body
' and returns the decoded reply. An async call goes through InvokeAsync, then a private completion
' method raises the matching Completed event. The constructor reads the endpoint from settings.
' The shadowed Url and UseDefaultCredentials share one flag, so default credentials enabled for a
' localhost endpoint are dropped when the URL moves elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace utilities
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class UtilitiesSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each completion callback is created on the first async call of its operation and then
        ''' reused, so each operation keeps one delegate for all its calls.
        ''' </summary>
        Private datetimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_totalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_uuidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_xmlOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only after the constructor enabled default credentials for a localhost endpoint
        ''' and nothing has set UseDefaultCredentials since. Only in that state may the Url setter
        ''' turn those credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url runs its setter, but the base has no URL yet. The
            ' check on the old URL therefore gives False and the value is simply stored.
            Me.Url = My.MySettings.Default.DLLZaltafen_utilities_UtilitiesSOAP
            ' A localhost URL on a port of 1024 or above, such as port 8080, turns on default
            ' credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag True. Resetting it records that the constructor,
                ' not the caller, chose these credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the credential choice counts as final, so later Url
                ' changes leave UseDefaultCredentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is localhost, the constructor's
                ' credential choice was never overridden, and the new URL is not localhost.
                ' Example: a proxy built for a localhost port 8080 endpoint and then pointed at a
                ' remote host stops sending default credentials. If the caller had set
                ' UseDefaultCredentials first, nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Goes to MyBase so the flag stays False; the shadowed setter would mark the
                    ' choice as explicit.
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
                ' Any caller assignment, True or False, stops the Url setter from adjusting
                ' credentials from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event datetimeCompleted As datetimeCompletedEventHandler
        
        Public Event report_totalCompleted As report_totalCompletedEventHandler
        
        Public Event report_uuidCompleted As report_uuidCompletedEventHandler
        
        Public Event get_xmlCompleted As get_xmlCompletedEventHandler
        
        ''' <summary>
        ''' Invoke looks up the operation's SOAP settings by the method name it is given, so that
        ''' string must match this function's own name. Renaming one without the other breaks the
        ''' call. Bare style sends datetime1 itself as the body element. The parameter is called
        ''' datetime1 because datetime is already the name of both this method and its request type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("datetime", [Use]:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function datetime(<System.Xml.Serialization.XmlElementAttribute("datetime", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal datetime1 As datetime) As <System.Xml.Serialization.XmlElementAttribute("datetimeResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> datetimeResponse
            ' results(0) holds the decoded response body. A SOAP fault is not returned as a
            ' result; Invoke throws it as a SoapException.
            Dim results() As Object = Me.Invoke("datetime", New Object() {datetime1})
            Return CType(results(0),datetimeResponse)
        End Function
        
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime)
            ' Passes Nothing as userState, so the Completed event's UserState is Nothing as well.
            Me.datetimeAsync(datetime1, Nothing)
        End Sub
        
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime, ByVal userState As Object)
            If (Me.datetimeOperationCompleted Is Nothing) Then
                Me.datetimeOperationCompleted = AddressOf Me.OndatetimeOperationCompleted
            End If
            ' Returns at once. The reply arrives later through OndatetimeOperationCompleted, and
            ' userState is carried through to the event arguments.
            Me.InvokeAsync("datetime", New Object() {datetime1}, Me.datetimeOperationCompleted, userState)
        End Sub
        
        Private Sub OndatetimeOperationCompleted(ByVal arg As Object)
            ' datetimeCompletedEvent is the hidden backing field Visual Basic generates for the
            ' event. When no handler is attached, the reply, including any error, is dropped
            ' without notice.
            If (Not (Me.datetimeCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs built by the base class. It holds the raw
                ' results array, any exception, the cancel flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent datetimeCompleted(Me, New datetimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_total", [Use]:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_total(<System.Xml.Serialization.XmlElementAttribute("report_total", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_total1 As report_total) As <System.Xml.Serialization.XmlElementAttribute("report_totalResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_totalResponse
            Dim results() As Object = Me.Invoke("report_total", New Object() {report_total1})
            ' A Nothing result casts to Nothing. A decoded body of any other type than
            ' report_totalResponse raises InvalidCastException here.
            Return CType(results(0),report_totalResponse)
        End Function
        
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total)
            Me.report_totalAsync(report_total1, Nothing)
        End Sub
        
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total, ByVal userState As Object)
            If (Me.report_totalOperationCompleted Is Nothing) Then
                Me.report_totalOperationCompleted = AddressOf Me.Onreport_totalOperationCompleted
            End If
            Me.InvokeAsync("report_total", New Object() {report_total1}, Me.report_totalOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_totalOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_totalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_totalCompleted(Me, New report_totalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same Invoke-name rule as datetime. This takes the report_uuid type from
        ''' DLLZaltafen.utilities only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_uuid", [Use]:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_uuid(<System.Xml.Serialization.XmlElementAttribute("report_uuid", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_uuid1 As report_uuid) As <System.Xml.Serialization.XmlElementAttribute("report_uuidResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_uuidResponse
            Dim results() As Object = Me.Invoke("report_uuid", New Object() {report_uuid1})
            ' The caller gets back the wrapper; the rows and any error message sit one level down
            ' in report_uuidResult.
            Return CType(results(0),report_uuidResponse)
        End Function
        
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid)
            Me.report_uuidAsync(report_uuid1, Nothing)
        End Sub
        
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid, ByVal userState As Object)
            If (Me.report_uuidOperationCompleted Is Nothing) Then
                Me.report_uuidOperationCompleted = AddressOf Me.Onreport_uuidOperationCompleted
            End If
            Me.InvokeAsync("report_uuid", New Object() {report_uuid1}, Me.report_uuidOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_uuidOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_uuidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_uuidCompleted(Me, New report_uuidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_xml", [Use]:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_xml(<System.Xml.Serialization.XmlElementAttribute("get_xml", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal get_xml1 As get_xml) As <System.Xml.Serialization.XmlElementAttribute("get_xmlResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> get_xmlResponse
            ' The get_xml request carries a uuid and a taxpayer_id besides the credentials. The
            ' reply wraps an XMLResult whose two strings may both be Nothing.
            Dim results() As Object = Me.Invoke("get_xml", New Object() {get_xml1})
            Return CType(results(0),get_xmlResponse)
        End Function
        
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml)
            Me.get_xmlAsync(get_xml1, Nothing)
        End Sub
        
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml, ByVal userState As Object)
            If (Me.get_xmlOperationCompleted Is Nothing) Then
                Me.get_xmlOperationCompleted = AddressOf Me.Onget_xmlOperationCompleted
            End If
            Me.InvokeAsync("get_xml", New Object() {get_xml1}, Me.get_xmlOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_xmlOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_xmlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_xmlCompleted(Me, New get_xmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' userState selects which pending call to cancel, so it must be the same object given
            ' to the Async overload.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or String.Empty counts as not local and never reaches the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw UriFormatException. The
            ' exception then passes out through the Url setter or the proxy's constructor.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class datetime
        
        ''' <summary>
        ''' Request body for the datetime operation: only the credentials, each written as a nil
        ''' element when Nothing.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class XMLResult
        
        ''' <summary>
        ''' Result type in the second XML namespace. The xml member is held as plain text, not
        ''' parsed, and nothing here decides whether xml or error is filled, so callers check both.
        ''' </summary>
        Private xmlField As String
        
        Private errorField As String
        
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
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34209"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class get_xml
        
        ''' <summary>
        ''' Request body for get_xml. All four fields are nullable elements, so an unset uuid is
        ''' still sent, as a nil element.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private uuidField As String
        
        Private taxpayer_idField As String
        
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Partial Public Class get_xmlResponse
        
        ''' <summary>
        ''' Nothing when the reply's result element was nil or missing.
        ''' </summary>
        Private get_xmlResultField As XMLResult
        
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
End Namespace
