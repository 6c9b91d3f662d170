Option Strict Off
Option Explicit On

''' <summary>
''' The utilities service's operations, through the demo (utilerias) and production (utilities) clients.
''' </summary>
<Collection("stub")>
Public Class UtilitiesTests

    ''' <summary>
    ''' Shared stub fixture that gives each test a service URL and a fresh stamp; xUnit injects the
    ''' instance that the "stub" collection provides.
    ''' </summary>
    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub DatetimeGivesTheServersTime()
        Dim client As New utilerias.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        ' Credentials come from the fixture's shared constants. The ±1 minute window below assumes
        ' the stub's clock matches the test machine's.
        Dim result As utilerias.DateResult = client.datetime(New utilerias.datetime With {.username = StubFixture.Username, .password = StubFixture.Password}).datetimeResult
        Assert.Null(result.error)
        Assert.InRange(Date.Parse(result.datetime), Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1))
    End Sub

    <Fact>
    Public Sub ReportTotalCountsATaxpayersStampsInTheRange()
        ' rfc starts as Nothing and is then used as the taxpayer id, so the assertions depend on
        ' Stamp setting it.
        Dim rfc As String = Nothing
        Me.fixture.Stamp(rfc)
        Dim client As New utilities.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        ' date_fromSpecified must be true, or the serializer omits date_from. A start one hour
        ' back includes the stamp just made, giving total "1".
        Dim request As New utilities.report_total With {.taxpayer_id = rfc, .username = StubFixture.Username, .password = StubFixture.Password, _
            .date_from = Date.Now.AddHours(-1), .date_fromSpecified = true}
        ' Single fails unless exactly one row comes back for this taxpayer.
        Dim row As utilities.ReportTotal = client.report_total(request).report_totalResult.result.Single()
        Assert.Equal(rfc, row.taxpayer_id)
        Assert.Equal("1", row.total)
        ' Moving the start an hour ahead excludes that stamp, so the total drops to "0".
        request.date_from = Date.Now.AddHours(1)
        Assert.Equal("0", client.report_total(request).report_totalResult.result.Single().total)
    End Sub

    <Fact>
    Public Sub ReportUuidListsATaxpayersStamps()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New utilerias.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        Dim request As New utilerias.report_uuid With {.taxpayer_id = rfc, .username = StubFixture.Username, .password = StubFixture.Password, _
            .date_to = Date.Now.AddHours(1), .date_toSpecified = true}
        ' date_to one hour ahead includes the new stamp; invoices must hold exactly that one.
        Dim row As utilerias.ReportUUID = client.report_uuid(request).report_uuidResult.invoices.Single()
        Assert.Equal(uuid, row.uuid)
        Assert.InRange(row.date.Value, Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1))
        request.date_to = Date.Now.AddHours(-1)
        ' Assert.Empty needs an empty collection, not Nothing, once date_to falls before the
        ' stamp.
        Assert.Empty(client.report_uuid(request).report_uuidResult.invoices)
    End Sub

    <Fact>
    Public Sub GetXmlGivesTheStampedDocument()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New utilities.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        Dim result As utilities.XMLResult = client.get_xml(New utilities.get_xml With {.uuid = uuid, .taxpayer_id = rfc, .username = StubFixture.Username, .password = StubFixture.Password}).get_xmlResult
        Assert.Null(result.error)
        ' The returned XML must carry the stamp's UUID as a quoted attribute.
        Assert.Contains("UUID=""" & uuid & """", result.xml)
    End Sub
End Class
