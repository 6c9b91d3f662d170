Option Strict Off
Option Explicit On

''' <summary>
''' The asynchronous form, once per service: XAsync raises XCompleted with the Result that the
''' blocking call gives, and with Error set, and Result throwing, when the call fails.
''' </summary>
<Collection("stub")>
Public Class AsyncTests

    ''' <summary>
    ''' Created once for all classes in the "stub" collection through StubCollection and handed in
    ''' by xUnit, so these tests share one running stub server and its store; each test registers
    ''' its own taxpayer to keep its data apart from the others.
    ''' </summary>
    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    ''' <summary>
    ''' Waits up to 10000 ms for the Completed handler to queue its event args; TryTake gives False
    ''' on timeout, so a missing event fails the test with "no Completed event" instead of hanging
    ''' it.
    ''' </summary>
    Private Shared Function Take(Of T)(ByVal completed As BlockingCollection(Of T)) As T
        Dim e As T = Nothing
        Assert.True(completed.TryTake(e, 10000), "no Completed event")
        Return e
    End Function

    ''' <summary>
    ''' Stamps the bytes first, so that stamped has an earlier receipt to return, then takes the
    ''' blocking stamped call as the reference that the asynchronous result must match.
    ''' </summary>
    <Fact>
    Public Sub StampedAsync()
        Dim rfc As String = Me.fixture.Register()
        Dim xml() As Byte = Me.fixture.Invoice(rfc)
        Dim client As New timbrado.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        client.stamp(New timbrado.stamp With {.xml = xml, .username = StubFixture.Username, .password = StubFixture.Password})
        Dim request As New timbrado.stamped With {.xml = xml, .username = StubFixture.Username, .password = StubFixture.Password}
        Dim blocking As timbrado.AcuseRecepcionCFDI = client.stamped(request).stampedResult
        ' The Completed event may be raised on another thread; the blocking queue hands its args
        ' to the test thread, and the one handler added below collects the args of both calls in
        ' the order they finish.
        Dim completed As New BlockingCollection(Of timbrado.stampedCompletedEventArgs)
        AddHandler client.stampedCompleted, Sub(sender, e) completed.Add(e)
        ' The user state "first" comes back in UserState, which ties this event to this call.
        client.stampedAsync(request, "first")
        Dim done As timbrado.stampedCompletedEventArgs = Take(completed)
        Assert.Null(done.Error)
        Assert.Equal("first", done.UserState)
        Assert.Equal(blocking.UUID, done.Result.stampedResult.UUID)
        Assert.Equal(blocking.xml, done.Result.stampedResult.xml)
        ' Points the same client at the "none" service, for which the asserts below expect a SOAP
        ' fault; the asynchronous form delivers it in Error instead of throwing it.
        client.Url = Me.fixture.Url("none")
        client.stampedAsync(request)
        Dim failed As timbrado.stampedCompletedEventArgs = Take(completed)
        Assert.IsType(Of SoapException)(failed.Error)
        ' Reading Result on failed completed args rethrows Error wrapped in a
        ' TargetInvocationException, as AsyncCompletedEventArgs does.
        Assert.Throws(Of TargetInvocationException)(Function() failed.Result)
    End Sub

    <Fact>
    Public Sub GetReceiptAsync()
        ' Filled by fixture.Stamp, which registers a new taxpayer and hands it back through this
        ' ByRef argument.
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New cancelacion.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        ' Type "R" asks for the stamp receipt, the same kind CancelTests checks for a UUID
        ' attribute.
        Dim request As New cancelacion.get_receipt With {.uuid = uuid, .taxpayer_id = rfc, .type = "R", .username = StubFixture.Username, .password = StubFixture.Password}
        Dim blocking As cancelacion.ReceiptResult = client.get_receipt(request).get_receiptResult
        Dim completed As New BlockingCollection(Of cancelacion.get_receiptCompletedEventArgs)
        AddHandler client.get_receiptCompleted, Sub(sender, e) completed.Add(e)
        client.get_receiptAsync(request)
        Dim done As cancelacion.get_receiptCompletedEventArgs = Take(completed)
        Assert.Null(done.Error)
        Assert.True(done.Result.get_receiptResult.success)
        Assert.Equal(blocking.receipt, done.Result.get_receiptResult.receipt)
        client.Url = Me.fixture.Url("none")
        client.get_receiptAsync(request)
        Dim failed As cancelacion.get_receiptCompletedEventArgs = Take(completed)
        Assert.IsType(Of SoapException)(failed.Error)
        Assert.Throws(Of TargetInvocationException)(Function() failed.Result)
    End Sub

    <Fact>
    Public Sub EditAsync()
        ' A new taxpayer, so the status change touches no taxpayer used by another test.
        Dim rfc As String = Me.fixture.Register()
        Dim client As New registrar.RegistrationSOAP() With {.Url = Me.fixture.Url("registration")}
        Dim request As New registrar.edit With {.taxpayer_id = rfc, .status = "A", .reseller_username = StubFixture.Username, .reseller_password = StubFixture.Password}
        ' Compared field by field with the asynchronous result instead of fixed values, so the
        ' same edit sent twice must answer alike.
        Dim blocking As registrar.RegistrationResult = client.edit(request).editResult
        Dim completed As New BlockingCollection(Of registrar.editCompletedEventArgs)
        AddHandler client.editCompleted, Sub(sender, e) completed.Add(e)
        client.editAsync(request)
        Dim done As registrar.editCompletedEventArgs = Take(completed)
        Assert.Null(done.Error)
        Assert.Equal(blocking.success, done.Result.editResult.success)
        Assert.Equal(blocking.message, done.Result.editResult.message)
        client.Url = Me.fixture.Url("none")
        client.editAsync(request)
        Dim failed As registrar.editCompletedEventArgs = Take(completed)
        Assert.IsType(Of SoapException)(failed.Error)
        Assert.Throws(Of TargetInvocationException)(Function() failed.Result)
    End Sub

    <Fact>
    Public Sub ReportTotalAsync()
        Dim rfc As String = Nothing
        Me.fixture.Stamp(rfc)
        Dim client As New utilerias.UtilitiesSOAP() With {.Url = Me.fixture.Url("utilities")}
        Dim request As New utilerias.report_total With {.taxpayer_id = rfc, .username = StubFixture.Username, .password = StubFixture.Password}
        ' Exact because the taxpayer is new and has one stamp: the stub's ReportTotal keeps only
        ' the sent taxpayer_id among its taxpayers, giving one row for Single, and with no
        ' date_from or date_to it counts that taxpayer's one invoice, so total is "1".
        Dim blocking As utilerias.ReportTotal = client.report_total(request).report_totalResult.result.Single()
        Dim completed As New BlockingCollection(Of utilerias.report_totalCompletedEventArgs)
        AddHandler client.report_totalCompleted, Sub(sender, e) completed.Add(e)
        client.report_totalAsync(request)
        Dim done As utilerias.report_totalCompletedEventArgs = Take(completed)
        Assert.Null(done.Error)
        Assert.Equal(blocking.taxpayer_id, done.Result.report_totalResult.result.Single().taxpayer_id)
        Assert.Equal("1", done.Result.report_totalResult.result.Single().total)
        client.Url = Me.fixture.Url("none")
        client.report_totalAsync(request)
        Dim failed As utilerias.report_totalCompletedEventArgs = Take(completed)
        Assert.IsType(Of SoapException)(failed.Error)
        Assert.Throws(Of TargetInvocationException)(Function() failed.Result)
    End Sub
End Class
