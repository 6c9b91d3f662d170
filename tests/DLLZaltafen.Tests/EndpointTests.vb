Option Strict Off
Option Explicit On

''' <summary>
''' The endpoint rule of the clients' constructor and their Url/UseDefaultCredentials properties.
''' </summary>
<Collection("stub")>
Public Class EndpointTests

    ''' <summary>
    ''' Sets a DLLZaltafen.My.MySettings endpoint for the length of one test, as a caller's
    ''' app.config does (under Mono a test host's AppDomain config does not reach it).
    ''' </summary>
    Private Shared Function Setting(ByVal name As String, ByVal value As String) As String
        Dim settings As Configuration.ApplicationSettingsBase = GetType(stamp.StampSOAP).Assembly.GetType("DLLZaltafen.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim previous As String = settings(name)
        settings(name) = value
        Return previous
    End Function

    <Fact>
    Public Sub LocalSettingTurnsDefaultCredentialsOnUntilUrlLeavesLocalhost()
        Dim previous As String = Setting("DLLZaltafen_utilerias_UtilitiesSOAP", "http://localhost:8080/servicios/soap/utilities")
        Try
            Dim client As New utilerias.UtilitiesSOAP()
            Assert.True(client.UseDefaultCredentials)
            client.Url = "http://localhost:8081/servicios/soap/utilities"
            Assert.True(client.UseDefaultCredentials)
            client.Url = "http://localhost/servicios/soap/utilities"
            Assert.False(client.UseDefaultCredentials)
        Finally
            Setting("DLLZaltafen_utilerias_UtilitiesSOAP", previous)
        End Try
    End Sub

    <Fact>
    Public Sub CallersChoiceOfDefaultCredentialsSurvivesUrlChanges()
        Dim previous As String = Setting("DLLZaltafen_stamp_StampSOAP", "http://localhost:8080/servicios/soap/stamp")
        Try
            Dim client As New stamp.StampSOAP()
            client.UseDefaultCredentials = true
            client.Url = "https://facturacion.zaltafen.com/servicios/soap/stamp"
            Assert.True(client.UseDefaultCredentials)
        Finally
            Setting("DLLZaltafen_stamp_StampSOAP", previous)
        End Try
    End Sub

    <Fact>
    Public Sub NonLocalSettingLeavesDefaultCredentialsOff()
        Dim client As New cancel.CancelSOAP()
        Assert.False(client.UseDefaultCredentials)
        client.Url = "http://localhost:8080/servicios/soap/cancel"
        Assert.False(client.UseDefaultCredentials)
    End Sub

    <Fact>
    Public Sub RelativeAddressThrows()
        Dim previous As String = Setting("DLLZaltafen_registration_RegistrationSOAP", "http://localhost:8080/servicios/soap/registration")
        Try
            Dim client As New registrar.RegistrationSOAP()
            Assert.Throws(Of UriFormatException)(Sub() client.Url = "servicios/soap/registration")
        Finally
            Setting("DLLZaltafen_registration_RegistrationSOAP", previous)
        End Try
    End Sub
End Class
