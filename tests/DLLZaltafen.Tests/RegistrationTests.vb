Option Strict Off
Option Explicit On

''' <summary>
''' The registration service's operations, through the registrar and registration clients.
''' </summary>
<Collection("stub")>
Public Class RegistrationTests

    ''' <summary>
    ''' Shared across the "stub" collection; each test uses a taxpayer of its own.
    ''' </summary>
    Private ReadOnly fixture As StubFixture

    Public Sub New(ByVal fixture As StubFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub AddRegistersATaxpayerThatCanThenStamp()
        ' A 12-character id: "A" plus the first 11 of a Guid's 32 hex digits, uppercased; e.g.
        ' 3f2504e04f8911d39a0c0305e82c3301 gives "A3F2504E04F8", unique per run and apart from the
        ' fixture's "T" ids.
        Dim rfc As String = "A" & Guid.NewGuid().ToString("N").Substring(0, 11).ToUpperInvariant()
        Dim client As New registrar.RegistrationSOAP() With {.Url = Me.fixture.Url("registration")}
        Dim result As registrar.RegistrationResult = client.add(New registrar.add With {.taxpayer_id = rfc, .coupon = Nothing, .added = "2026-12-15", _
            .reseller_username = StubFixture.Username, .reseller_password = StubFixture.Password}).addResult
        Assert.True(result.success)
        ' Stamping through the demo client right after add shows the new taxpayer can stamp; a
        ' non-Null UUID means the stamp went through.
        Dim stamper As New timbrado.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        Assert.NotNull(stamper.stamp(New timbrado.stamp With {.xml = Me.fixture.Invoice(rfc), .username = StubFixture.Username, .password = StubFixture.Password}).stampResult.UUID)
    End Sub

    <Fact>
    Public Sub EditSetsTheTaxpayersStatus()
        Dim rfc As String = Me.fixture.Register()
        Dim client As New registration.RegistrationSOAP() With {.Url = Me.fixture.Url("registration")}
        ' After the status "S" edit the test expects stamping to give no UUID, which is what shows
        ' that the status took effect.
        Dim result As registration.RegistrationResult = client.edit(New registration.edit With {.taxpayer_id = rfc, .status = "S", _
            .reseller_username = StubFixture.Username, .reseller_password = StubFixture.Password}).editResult
        Assert.True(result.success)
        Dim stamper As New stamp.StampSOAP() With {.Url = Me.fixture.Url("stamp")}
        Assert.Null(stamper.stamp(New stamp.stamp With {.xml = Me.fixture.Invoice(rfc), .username = StubFixture.Username, .password = StubFixture.Password}).stampResult.UUID)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTaxpayer()
        Dim rfc As String = Me.fixture.Register()
        Dim client As New registration.RegistrationSOAP() With {.Url = Me.fixture.Url("registration")}
        Dim request As New registration.delete With {.taxpayer_id = rfc, .reseller_username = StubFixture.Username, .reseller_password = StubFixture.Password}
        ' Deleting the same taxpayer a second time must fail, and successSpecified True shows that
        ' the False came in the response rather than from the default.
        Assert.True(client.delete(request).deleteResult.success)
        Dim again As registration.RegistrationResult = client.delete(request).deleteResult
        Assert.False(again.success)
        Assert.True(again.successSpecified)
    End Sub
End Class
