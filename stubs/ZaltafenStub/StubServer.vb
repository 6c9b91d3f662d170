' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
' It reads and writes the SOAP 1.1 messages itself, with no reference to the library's classes.
Option Strict Off
Option Explicit On

''' <summary>
''' Serves POST [prefix]servicios/soap/{stamp|cancel|registration|utilities}. The body element of
''' the request names the operation; the reply is [op]Response holding [op]Result, whose fields are
''' in the views namespace. What can't be read, or an operation the service lacks, gets a SOAP fault.
''' </summary>
Partial Public Class StubServer

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Private Shared ReadOnly Xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"

    Private Shared ReadOnly Views As XNamespace = "apps.services.soap.core.views"

    Private Shared ReadOnly Cancellation As XNamespace = "http://facturacion.zaltafen.com/cancellation"

    Private Const BadAccount As String = "Invalid username or password."

    Private ReadOnly listener As New HttpListener

    Private ReadOnly servicePath As String

    Private ReadOnly store As Store

    Private worker As Thread

    Public Sub New(ByVal prefix As String, ByVal username As String, ByVal password As String)
        MyBase.New
        Me.listener.Prefixes.Add(prefix)
        Me.servicePath = New Uri(prefix).AbsolutePath & "servicios/soap/"
        Me.store = New Store(username, password)
    End Sub

    Public Sub Start()
        Me.listener.Start()
        Me.worker = New Thread(AddressOf Me.Serve)
        Me.worker.IsBackground = true
        Me.worker.Start()
    End Sub

    Public Sub [Stop]()
        Me.listener.Close()
        Me.worker.Join()
    End Sub

    ''' <summary>
    ''' One request at a time, so the store needs no lock.
    ''' </summary>
    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = Me.listener.GetContext()
            Catch ex As Exception
                ' The listener was closed by Stop.
                Return
            End Try
            Me.Answer(context)
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim body As XElement
        Try
            Dim path As String = context.Request.Url.AbsolutePath
            Dim service As String = If(path.StartsWith(Me.servicePath), path.Substring(Me.servicePath.Length), path)
            Dim request As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
            body = Me.Dispatch(service, request)
            context.Response.StatusCode = 200
        Catch ex As Exception
            ' detail marks a fault about the body; without it the client reads a header fault.
            body = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message), New XElement("detail"))
            context.Response.StatusCode = 500
        End Try
        Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", body))
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    Private Function Dispatch(ByVal service As String, ByVal request As XElement) As XElement
        Dim op As String = request.Name.LocalName
        Dim content() As Object
        If (request.Name.NamespaceName <> ("http://facturacion.zaltafen.com/" & service)) Then
            Throw New NotSupportedException("No service here reads " & request.Name.ToString())
        End If
        Select Case service & "/" & op
            Case "stamp/stamp", "stamp/quick_stamp"
                content = Me.StampDocument(request)
            Case "stamp/stamped"
                content = Me.StampedReceipt(request)
            Case "stamp/query_pending"
                content = Me.QueryPending(request)
            Case "cancel/cancel"
                Dim uuids As XElement = Child(request, "UUIDS")
                content = Me.Cancel(request, If(uuids Is Nothing, New String() {}, uuids.Elements(Views + "uuids").Elements(Cancellation + "string").Select(Function(e) e.Value)))
            Case "cancel/out_cancel"
                content = Me.Cancel(request, UuidsIn(ReadDocument(Bytes(request, "xml"))))
            Case "cancel/query_pending_cancellation"
                content = Me.QueryPendingCancellation(request)
            Case "cancel/get_receipt"
                content = Me.GetReceipt(request)
            Case "registration/add", "registration/edit", "registration/delete"
                content = Me.Register(op, request)
            Case "utilities/datetime"
                content = Me.CurrentTime(request)
            Case "utilities/report_total"
                content = Me.ReportTotal(request)
            Case "utilities/report_uuid"
                content = Me.ReportUuid(request)
            Case "utilities/get_xml"
                content = Me.GetXml(request)
            Case Else
                Throw New NotSupportedException("The " & service & " service has no operation " & op & ".")
        End Select
        Return New XElement(request.Name.Namespace + (op & "Response"), New XElement(request.Name.Namespace + (op & "Result"), content))
    End Function

    ''' <summary>
    ''' Whether the request's username and password are the account's.
    ''' </summary>
    Private Function Knows(ByVal request As XElement) As Boolean
        Return Me.store.Knows(Text(request, "username"), Text(request, "password"))
    End Function

    ''' <summary>
    ''' A field of the reply, in the views namespace; Nothing leaves it out.
    ''' </summary>
    Private Shared Function F(ByVal name As String, ByVal value As Object) As XElement
        If (value Is Nothing) Then
            Return Nothing
        End If
        Return New XElement(Views + name, value)
    End Function

    Private Shared Function Child(ByVal request As XElement, ByVal name As String) As XElement
        Dim field As XElement = request.Element(request.Name.Namespace + name)
        If ((field Is Nothing) OrElse (CStr(field.Attribute(Xsi + "nil")) = "true")) Then
            Return Nothing
        End If
        Return field
    End Function

    ''' <summary>
    ''' A request field's text: Nothing when it is missing or xsi:nil.
    ''' </summary>
    Private Shared Function Text(ByVal request As XElement, ByVal name As String) As String
        Dim field As XElement = Child(request, name)
        Return If(field Is Nothing, Nothing, field.Value)
    End Function

    Private Shared Function Bytes(ByVal request As XElement, ByVal name As String) As Byte()
        Dim value As String = Text(request, name)
        Return If(value Is Nothing, Nothing, Convert.FromBase64String(value))
    End Function

    Private Shared Function DateField(ByVal request As XElement, ByVal name As String) As Nullable(Of Date)
        Dim value As String = Text(request, name)
        If (value Is Nothing) Then
            Return Nothing
        End If
        Return XmlConvert.ToDateTime(value, XmlDateTimeSerializationMode.Local)
    End Function

    ''' <summary>
    ''' Nothing when the bytes are missing or not well-formed XML.
    ''' </summary>
    Private Shared Function ReadDocument(ByVal data() As Byte) As XDocument
        If (data Is Nothing) Then
            Return Nothing
        End If
        Try
            Return XDocument.Load(New MemoryStream(data))
        Catch ex As XmlException
            Return Nothing
        End Try
    End Function

    Private Shared Function Timestamp(ByVal value As Date) As String
        Return value.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
    End Function
End Class
