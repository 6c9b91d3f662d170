Option Strict Off
Option Explicit On

''' <summary>
''' A wrong password reaches each service's own error fields; a SOAP fault raises SoapException.
''' </summary>
<Collection("stub")>
Public Class ErrorTests

    ''' <summary>
    ''' Differs from StubFixture.Password, the password the stub server was started with, so
    ''' requests that carry it are expected to be refused.
    ''' </summary>
    Private Const Wrong As String = "wrong"

    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub WrongPasswordReachesTheStampResults()
        Dim rfc As String = Nothing
        ' A real stamp with the right password gives a UUID that exists, so query_pending below
        ' can fail only on the password.
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim production As New stamp.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        ' Invoice gives new bytes on each call, so this refusal cannot come from stamping the same
        ' bytes twice; the error is expected in faultcode and faultstring with no UUID, not as a
        ' SOAP fault.
        Dim receipt As stamp.AcuseRecepcionCFDI = production.stamp(New stamp.stamp With {.xml = Me.fixture.Invoice(rfc), .username = StubFixture.Username, .password = Wrong}).stampResult
        Assert.Null(receipt.UUID)
        Assert.NotNull(receipt.faultcode)
        Assert.NotNull(receipt.faultstring)
        Dim demo As New timbrado.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        Dim pending As timbrado.QueryPendingResult = demo.query_pending(New timbrado.query_pending With {.uuid = uuid, .username = StubFixture.Username, .password = Wrong}).query_pendingResult
        Assert.Null(pending.uuid)
        Assert.NotNull(pending.error)
    End Sub

    <Fact>
    Public Sub WrongPasswordReachesTheCancelResults()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim demo As New cancelacion.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        ' The demo cancel reports the refusal through CodEstatus and leaves Folios Null.
        Dim result As cancelacion.CancelaCFDResult = demo.cancel(New cancelacion.cancel With {.UUIDS = New cancelacion.UUIDS With {.uuids = New String() {uuid}}, _
            .username = StubFixture.Username, .password = Wrong, .taxpayer_id = rfc, .cer = New Byte() {1}, .key = New Byte() {2}}).cancelResult
        Assert.Null(result.Folios)
        Assert.NotNull(result.CodEstatus)
        Dim production As New cancel.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        Dim receipt As cancel.ReceiptResult = production.get_receipt(New cancel.get_receipt With {.uuid = uuid, .taxpayer_id = rfc, .type = "R", _
            .username = StubFixture.Username, .password = Wrong}).get_receiptResult
        Assert.False(receipt.success)
        Assert.NotNull(receipt.error)
        ' Each production cancel operation has its own error shape: get_receipt sets success False
        ' plus error, query_pending_cancellation only error.
        Dim pending As cancel.QueryPendingResult = production.query_pending_cancellation(New cancel.query_pending_cancellation With {.uuid = uuid, _
            .username = StubFixture.Username, .password = Wrong}).query_pending_cancellationResult
        Assert.NotNull(pending.error)
    End Sub

    <Fact>
    Public Sub WrongPasswordReachesTheRegistrationResult()
        Dim client As New registrar.RegistrationSOAP() With {.Url = Me.fixture.Url("registration")}
        ' With the reseller password wrong, add must answer success False with a message; the
        ' fixed taxpayer id need not be unique because no registration is expected.
        Dim result As registrar.RegistrationResult = client.add(New registrar.add With {.taxpayer_id = "WRONG010101AAA", _
            .reseller_username = StubFixture.Username, .reseller_password = Wrong}).addResult
        Assert.False(result.success)
        Assert.NotNull(result.message)
    End Sub

    <Fact>
    Public Sub WrongPasswordReachesTheUtilitiesResults()
        Dim demo As New utilerias.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        ' The stub's CurrentTime checks the account before anything else and answers with only an
        ' error field.
        Assert.NotNull(demo.datetime(New utilerias.datetime With {.username = StubFixture.Username, .password = Wrong}).datetimeResult.error)
        ' GetXml also checks the account before looking up the uuid, so "x" never reaches the
        ' lookup and the error is the account one, not the missing-invoice one.
        Assert.NotNull(demo.get_xml(New utilerias.get_xml With {.uuid = "x", .username = StubFixture.Username, .password = Wrong}).get_xmlResult.error)
        Dim production As New utilities.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        ' The stub's ReportTotal and ReportUuid return only the error field on a bad account, so
        ' result and invoices deserialize as Null.
        Dim total As utilities.ReportTotalResult = production.report_total(New utilities.report_total With {.username = StubFixture.Username, .password = Wrong}).report_totalResult
        Assert.Null(total.result)
        Assert.NotNull(total.error)
        Dim uuids As utilities.ReportUUIDResult = production.report_uuid(New utilities.report_uuid With {.username = StubFixture.Username, .password = Wrong}).report_uuidResult
        Assert.Null(uuids.invoices)
        Assert.NotNull(uuids.error)
    End Sub

    <Fact>
    Public Sub SoapFaultRaisesSoapException()
        ' The utilities client is pointed at the stamp endpoint, so its datetime request goes to
        ' the stamp service; the test expects a SOAP fault, thrown as SoapException, whose message
        ' names datetime.
        Dim client As New utilities.UtilitiesSOAP() With {.Url = Me.fixture.Url("stamp")}
        Dim fault As SoapException = Assert.Throws(Of SoapException)(Function() client.datetime(New utilities.datetime With {.username = StubFixture.Username, .password = StubFixture.Password}))
        Assert.Contains("datetime", fault.Message)
    End Sub
End Class
