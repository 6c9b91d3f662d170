Option Strict Off
Option Explicit On

''' <summary>
''' The cancel service's operations, through the demo (cancelacion) and production (cancel) clients.
''' </summary>
<Collection("stub")>
Public Class CancelTests

    ''' <summary>
    ''' Shared across the "stub" collection; every test here starts from its own new taxpayer.
    ''' </summary>
    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    ''' <summary>
    ''' Stamps a new invoice for a new taxpayer, cancels its UUID through the production cancel
    ''' client and returns the UUID, handing the taxpayer back through rfc; the asserts require one
    ''' folio with status "201" for that UUID and the taxpayer as RfcEmisor.
    ''' </summary>
    Private Function Cancelled(ByRef rfc As String) As String
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New cancel.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        Dim result As cancel.CancelaCFDResult = client.cancel(New cancel.cancel With {.UUIDS = New cancel.UUIDS With {.uuids = New String() {uuid}}, _
            .username = StubFixture.Username, .password = StubFixture.Password, .taxpayer_id = rfc, .cer = New Byte() {1}, .key = New Byte() {2}}).cancelResult
        Assert.Equal(rfc, result.RfcEmisor)
        Assert.Equal("201", result.Folios.Single().EstatusUUID)
        Assert.Equal(uuid, result.Folios.Single().UUID)
        Return uuid
    End Function

    <Fact>
    Public Sub CancelCancelsEachUuid()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.Cancelled(rfc)
        ' XDocument.Parse throws on a receipt that is not well-formed XML, so this checks both its
        ' form and that the type "C" receipt names the cancelled UUID.
        Assert.Contains(uuid, XDocument.Parse(Me.GetReceipt(rfc, uuid, "C").receipt).ToString())
    End Sub

    <Fact>
    Public Sub OutCancelCancelsTheUuidsOfTheSignedDocument()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim client As New cancelacion.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        ' Built by concatenation without escaping, which holds because the fixture's rfc is a
        ' letter and hex digits and stamped UUIDs match ^[0-9A-F-]{36}$ in StampTests.
        Dim document As String = "<Cancelacion RfcEmisor=""" & rfc & """><Folios><UUID>" & uuid & "</UUID></Folios></Cancelacion>"
        ' store_pendingSpecified must be True for store_pending to be serialized at all; left
        ' False, the False value would not be sent.
        Dim result As cancelacion.CancelaCFDResult = client.out_cancel(New cancelacion.out_cancel With {.xml = Text.Encoding.UTF8.GetBytes(document), _
            .username = StubFixture.Username, .password = StubFixture.Password, .taxpayer_id = rfc, .cer = New Byte() {1}, .key = New Byte() {2}, _
            .store_pending = false, .store_pendingSpecified = true}).out_cancelResult
        Assert.Equal("201", result.Folios.Single().EstatusUUID)
        Assert.Contains(uuid, result.Acuse)
    End Sub

    <Fact>
    Public Sub QueryPendingCancellationReportsACancelledUuid()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.Cancelled(rfc)
        Dim client As New cancelacion.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        ' Asks about the UUID that Cancelled has just cancelled, so the expected answer is status
        ' "cancelled" with a date and no error.
        Dim result As cancelacion.QueryPendingResult = client.query_pending_cancellation(New cancelacion.query_pending_cancellation With {.uuid = uuid, _
            .username = StubFixture.Username, .password = StubFixture.Password}).query_pending_cancellationResult
        Assert.Null(result.error)
        Assert.Equal("cancelled", result.uuid_status)
        Assert.NotNull(result.date)
    End Sub

    ''' <summary>
    ''' Shared by the tests here; type picks the receipt, "R" after stamping and "C" after
    ''' cancelling.
    ''' </summary>
    Private Function GetReceipt(ByVal rfc As String, ByVal uuid As String, ByVal type As String) As cancel.ReceiptResult
        Dim client As New cancel.CancelSOAP() With {.Url = Me.fixture.Url("cancel")}
        Return client.get_receipt(New cancel.get_receipt With {.uuid = uuid, .taxpayer_id = rfc, .type = type, _
            .username = StubFixture.Username, .password = StubFixture.Password}).get_receiptResult
    End Function

    <Fact>
    Public Sub GetReceiptGivesTheStampReceipt()
        Dim rfc As String = Nothing
        Dim uuid As String = Me.fixture.Stamp(rfc)
        Dim result As cancel.ReceiptResult = Me.GetReceipt(rfc, uuid, "R")
        Assert.True(result.success)
        ' successSpecified shows that success came in the response rather than keeping its
        ' default.
        Assert.True(result.successSpecified)
        Assert.Equal(uuid, XElement.Parse(result.receipt).Attribute("UUID").Value)
        Assert.Equal(rfc, result.taxpayer_id)
    End Sub
End Class
