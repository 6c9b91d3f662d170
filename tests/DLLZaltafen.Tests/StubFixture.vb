Option Strict Off
Option Explicit On

''' <summary>
''' Starts the stand-in of the Zaltafen services on a free localhost port for the whole run, and
''' makes what the tests send: registered taxpayers and their invoices.
''' </summary>
Public Class StubFixture
    Implements IDisposable

    Public Const Username As String = "demo"

    Public Const Password As String = "demo"

    Private ReadOnly server As ZaltafenStub.StubServer

    Public ReadOnly Prefix As String

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Me.Prefix = "http://localhost:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        Me.server = New ZaltafenStub.StubServer(Me.Prefix, Username, Password)
        Me.server.Start()
    End Sub

    Public Function Url(ByVal service As String) As String
        Return Me.Prefix & "servicios/soap/" & service
    End Function

    ''' <summary>
    ''' A new taxpayer, registered through the production registration client.
    ''' </summary>
    Public Function Register() As String
        Dim rfc As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 11).ToUpperInvariant()
        Dim client As New registration.RegistrationSOAP() With {.Url = Me.Url("registration")}
        Assert.True(client.add(New registration.add With {.reseller_username = Username, .reseller_password = Password, .taxpayer_id = rfc}).addResult.success)
        Return rfc
    End Function

    ''' <summary>
    ''' A small CFDI 4.0 document of the emitter rfc; each call gives other bytes.
    ''' </summary>
    Public Function Invoice(ByVal rfc As String) As Byte()
        Dim cfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"
        Dim document As New XElement(cfdi + "Comprobante", New XAttribute(XNamespace.Xmlns + "cfdi", cfdi), _
            New XAttribute("Version", "4.0"), New XAttribute("Folio", Guid.NewGuid().ToString("N")), New XAttribute("Sello", "c2VsbG8="), _
            New XElement(cfdi + "Emisor", New XAttribute("Rfc", rfc)), New XElement(cfdi + "Receptor", New XAttribute("Rfc", "XAXX010101000")), _
            New XElement(cfdi + "Conceptos", New XElement(cfdi + "Concepto", New XAttribute("Importe", "100.00"))))
        Return Text.Encoding.UTF8.GetBytes(document.ToString())
    End Function

    ''' <summary>
    ''' Stamps a new invoice of a new taxpayer through the production stamp client.
    ''' </summary>
    Public Function Stamp(ByRef rfc As String) As String
        rfc = Me.Register()
        Dim client As New stamp.StampSOAP() With {.Url = Me.Url("stamp")}
        Return client.stamp(New stamp.stamp With {.xml = Me.Invoice(rfc), .username = Username, .password = Password}).stampResult.UUID
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.server.Stop()
    End Sub
End Class

<CollectionDefinition("stub")>
Public Class StubCollection
    Implements ICollectionFixture(Of StubFixture)
End Class
