Option Strict Off
Option Explicit On

''' <summary>
''' Example.exe invoice.xml [username] [password]: registers the invoice's emitter, then stamps the
''' invoice with the demo stamp client. The endpoints come from App.config.
''' </summary>
Module Program

    ''' <summary>
    ''' Exit codes: 2 for missing arguments, 0 when the stamp reply carries a UUID, 1 when it does
    ''' not.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        If (args.Length < 1) Then
            Console.Error.WriteLine("usage: Example.exe invoice.xml [username] [password]")
            Return 2
        End If
        ' The same pair serves as reseller credentials for registration and as account credentials
        ' for stamping.
        Dim username As String = If(args.Length > 1, args(1), "demo")
        Dim password As String = If(args.Length > 2, args(2), "demo")
        ' The raw bytes go to stamp unchanged, while a separate parse finds the emitter.
        Dim xml() As Byte = IO.File.ReadAllBytes(args(0))
        ' Takes the first Emisor element in any namespace. First throws InvalidOperationException
        ' when there is none, and a missing Rfc attribute throws NullReferenceException.
        Dim rfc As String = XDocument.Load(args(0)).Descendants().First(Function(e) e.Name.LocalName = "Emisor").Attribute("Rfc").Value

        Dim registration As New DLLZaltafen.registration.RegistrationSOAP()
        ' The add result is only printed; stamping goes ahead whether or not it succeeded.
        Dim added As DLLZaltafen.registration.RegistrationResult = registration.add(New DLLZaltafen.registration.add With {.reseller_username = username, .reseller_password = password, .taxpayer_id = rfc}).addResult
        Console.WriteLine("add " & rfc & ": success " & added.success & ", " & added.message)

        Dim stamper As New DLLZaltafen.timbrado.StampSOAP()
        Dim receipt As DLLZaltafen.timbrado.AcuseRecepcionCFDI = stamper.stamp(New DLLZaltafen.timbrado.stamp With {.xml = xml, .username = username, .password = password}).stampResult
        ' A UUID marks success; without one, faultstring and Incidencias explain the refusal.
        If (Not (receipt.UUID) Is Nothing) Then
            Console.WriteLine("UUID " & receipt.UUID & ", Fecha " & receipt.Fecha & ", CodEstatus " & receipt.CodEstatus)
            Return 0
        End If
        Console.WriteLine("refused: " & receipt.faultstring)
        If (Not (receipt.Incidencias) Is Nothing) Then
            For Each incidencia As DLLZaltafen.timbrado.Incidencia In receipt.Incidencias
                Console.WriteLine("CodigoError " & incidencia.CodigoError & ": " & incidencia.MensajeIncidencia)
            Next
        End If
        Return 1
    End Function
End Module
