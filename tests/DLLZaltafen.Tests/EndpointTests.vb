Option Strict Off
Option Explicit On

''' <summary>
''' The endpoint rule of the clients' constructor and their Url/UseDefaultCredentials properties.
''' </summary>
<Collection("stub")>
Public Class EndpointTests

    ''' <summary>
    ''' Runs check with a DLLZaltafen.My.MySettings endpoint set as a caller's app.config sets it
    ''' (under Mono a test host's AppDomain config does not reach the settings), then restores it.
    ''' </summary>
    Private Shared Sub WithSetting(ByVal name As String, ByVal value As String, ByVal check As Action)
        Dim settings As Configuration.ApplicationSettingsBase = GetType(stamp.StampSOAP).Assembly.GetType("DLLZaltafen.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim previous As String = settings(name)
        settings(name) = value
        Try
            check()
        Finally
            settings(name) = previous
        End Try
    End Sub

    <Fact>
    Public Sub LocalSettingTurnsDefaultCredentialsOnUntilUrlLeavesLocalhost()
        WithSetting("DLLZaltafen_utilerias_UtilitiesSOAP", "http://localhost:8080/servicios/soap/utilities", _
            Sub()
                Dim client As New utilerias.UtilitiesSOAP()
                Assert.True(client.UseDefaultCredentials)
                client.Url = "http://localhost:8081/servicios/soap/utilities"
                Assert.True(client.UseDefaultCredentials)
                client.Url = "http://localhost/servicios/soap/utilities"
                Assert.False(client.UseDefaultCredentials)
            End Sub)
    End Sub

    <Fact>
    Public Sub CallersChoiceOfDefaultCredentialsSurvivesUrlChanges()
        WithSetting("DLLZaltafen_stamp_StampSOAP", "http://localhost:8080/servicios/soap/stamp", _
            Sub()
                Dim client As New stamp.StampSOAP()
                client.UseDefaultCredentials = true
                client.Url = "https://facturacion.zaltafen.com/servicios/soap/stamp"
                Assert.True(client.UseDefaultCredentials)
            End Sub)
    End Sub

    <Fact>
    Public Sub NonLocalSettingLeavesDefaultCredentialsOff()
        Dim client As New cancel.CancelSOAP()
        Assert.False(client.UseDefaultCredentials)
        client.Url = "http://localhost:8080/servicios/soap/cancel"
        Assert.False(client.UseDefaultCredentials)
    End Sub
End Class
