Option Strict Off
Option Explicit On

''' <summary>
''' The stamp service's operations, through the demo (timbrado) and production (stamp) clients.
''' </summary>
<Collection("stub")>
Public Class StampTests

    ''' <summary>
    ''' Shared across the "stub" collection; each test registers its own taxpayer.
    ''' </summary>
    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub StampReturnsTheStampedInvoice()
        Dim rfc As String = Me.fixture.Register()
        Dim client As New timbrado.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        Dim receipt As timbrado.AcuseRecepcionCFDI = client.stamp(New timbrado.stamp With {.xml = Me.fixture.Invoice(rfc), .username = StubFixture.Username, .password = StubFixture.Password}).stampResult
        Assert.Null(receipt.Incidencias)
        ' 36 characters of uppercase hex digits and hyphens, the form of an uppercase UUID string.
        Assert.Matches("^[0-9A-F-]{36}$", receipt.UUID)
        ' Single fails unless the returned xml holds exactly one TimbreFiscalDigital; its UUID,
        ' SelloSAT and FechaTimbrado attributes must equal the receipt's UUID, SatSeal and Fecha.
        Dim timbre As XElement = XDocument.Parse(receipt.xml).Descendants(XName.Get("TimbreFiscalDigital", "http://www.sat.gob.mx/TimbreFiscalDigital")).Single()
        Assert.Equal(receipt.UUID, timbre.Attribute("UUID").Value)
        Assert.Equal(receipt.SatSeal, timbre.Attribute("SelloSAT").Value)
        Assert.Equal(receipt.Fecha, timbre.Attribute("FechaTimbrado").Value)
    End Sub

    <Fact>
    Public Sub QuickStampReturnsAUuidAndRefusesTheSameBytesAgain()
        Dim rfc As String = Me.fixture.Register()
        Dim xml() As Byte = Me.fixture.Invoice(rfc)
        Dim client As New timbrado.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        ' The same request object, and so the same bytes, is sent twice; the second quick_stamp is
        ' expected to give one Incidencia with code "307" that carries the first UUID.
        Dim request As New timbrado.quick_stamp With {.xml = xml, .username = StubFixture.Username, .password = StubFixture.Password}
        Dim uuid As String = client.quick_stamp(request).quick_stampResult.UUID
        Assert.NotNull(uuid)
        Dim again As timbrado.Incidencia = client.quick_stamp(request).quick_stampResult.Incidencias.Single()
        Assert.Equal("307", again.CodigoError)
        Assert.Equal(uuid, again.Uuid)
    End Sub

    <Fact>
    Public Sub StampedReturnsTheEarlierReceipt()
        Dim rfc As String = Me.fixture.Register()
        Dim xml() As Byte = Me.fixture.Invoice(rfc)
        Dim client As New stamp.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        ' stamp, then stamped with the same bytes: stamped must give back the first receipt's
        ' UUID, seal and xml.
        Dim stamped As stamp.AcuseRecepcionCFDI = client.stamp(New stamp.stamp With {.xml = xml, .username = StubFixture.Username, .password = StubFixture.Password}).stampResult
        Dim receipt As stamp.AcuseRecepcionCFDI = client.stamped(New stamp.stamped With {.xml = xml, .username = StubFixture.Username, .password = StubFixture.Password}).stampedResult
        Assert.Equal(stamped.UUID, receipt.UUID)
        Assert.Equal(stamped.SatSeal, receipt.SatSeal)
        Assert.Equal(stamped.xml, receipt.xml)
    End Sub

    <Fact>
    Public Sub QueryPendingReportsAStampedUuid()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New stamp.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        ' A UUID just stamped by fixture.Stamp, so query_pending reports it as "stamped", with an
        ' xml that contains it.
        Dim result As stamp.QueryPendingResult = client.query_pending(New stamp.query_pending With {.uuid = uuid, .username = StubFixture.Username, .password = StubFixture.Password}).query_pendingResult
        Assert.Null(result.error)
        Assert.Equal(uuid, result.uuid)
        Assert.Equal("stamped", result.uuid_status)
        Assert.Contains(uuid, result.xml)
    End Sub
End Class
