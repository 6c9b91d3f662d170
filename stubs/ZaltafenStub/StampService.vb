' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

''' <summary>
''' The stamp service: stamp, quick_stamp, stamped and query_pending. Results are
''' AcuseRecepcionCFDI and QueryPendingResult.
''' </summary>
Partial Public Class StubServer

    Private Shared ReadOnly Tfd As XNamespace = "http://www.sat.gob.mx/TimbreFiscalDigital"

    ''' <summary>
    ''' The stand-in's own certificate number and provider RFC.
    ''' </summary>
    Private Const NoCertificadoSAT As String = "00001000000000000001"

    Private Const RfcProvCertif As String = "AAA010101AAA"

    ''' <summary>
    ''' stamp and quick_stamp. 301: not well-formed; 305: the emitter is not an active taxpayer of
    ''' the account; 307: the same bytes were stamped before.
    ''' </summary>
    Private Function StampDocument(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("faultcode", "AUTH"), F("faultstring", BadAccount)}
        End If
        Dim document As XDocument = ReadDocument(Bytes(request, "xml"))
        If (document Is Nothing) Then
            Return Refusal("301", Nothing, "The document is not well-formed XML.")
        End If
        Dim emitter As XElement = document.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = "Emisor")
        Dim rfc As String = If(emitter Is Nothing, Nothing, CStr(emitter.Attribute("Rfc")))
        Dim taxpayer As Taxpayer = Nothing
        If ((rfc Is Nothing) OrElse (Not Me.store.Taxpayers.TryGetValue(rfc, taxpayer)) OrElse (taxpayer.Status <> "A")) Then
            Return Refusal("305", Nothing, "The emitter " & rfc & " is not an active taxpayer of this account.")
        End If
        Dim sent As String = Text(request, "xml")
        Dim earlier As Invoice = Me.store.Invoices.Find(Function(i) i.Sent = sent)
        If (Not (earlier) Is Nothing) Then
            Return Refusal("307", earlier.Uuid, "This document was stamped before, with UUID " & earlier.Uuid & ".")
        End If
        Dim invoice As New Invoice With {.Uuid = Guid.NewGuid().ToString().ToUpperInvariant(), .Rfc = rfc, .StampDate = Date.Now, .Sent = sent}
        Dim root As XElement = document.Root
        Dim fecha As String = Timestamp(invoice.StampDate)
        Dim sello As String = CStr(root.Attribute("Sello"))
        ' SelloSAT here is only the base64 SHA-256 digest of the stamp's fields joined by "|",
        ' with no key or certificate involved, unlike a real TimbreFiscalDigital, whose SelloSAT
        ' is the SAT's digital signature over the stamp's original chain, made with the
        ' certificate that NoCertificadoSAT names.
        Dim digest() As Byte = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(String.Join("|", "1.1", invoice.Uuid, fecha, RfcProvCertif, sello, NoCertificadoSAT)))
        invoice.SatSeal = Convert.ToBase64String(digest)
        Dim complemento As XElement = root.Element(root.Name.Namespace + "Complemento")
        If (complemento Is Nothing) Then
            complemento = New XElement(root.Name.Namespace + "Complemento")
            root.Add(complemento)
        End If
        complemento.Add(New XElement(Tfd + "TimbreFiscalDigital", New XAttribute(XNamespace.Xmlns + "tfd", Tfd), _
            New XAttribute("Version", "1.1"), New XAttribute("UUID", invoice.Uuid), New XAttribute("FechaTimbrado", fecha), _
            New XAttribute("RfcProvCertif", RfcProvCertif), New XAttribute("SelloCFD", If(sello, "")), _
            New XAttribute("NoCertificadoSAT", NoCertificadoSAT), New XAttribute("SelloSAT", invoice.SatSeal)))
        invoice.Stamped = document.ToString(SaveOptions.DisableFormatting)
        Me.store.Invoices.Add(invoice)
        Return Receipt(invoice)
    End Function

    Private Function StampedReceipt(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("faultcode", "AUTH"), F("faultstring", BadAccount)}
        End If
        Dim sent As String = Text(request, "xml")
        Dim earlier As Invoice = Me.store.Invoices.Find(Function(i) i.Sent = sent)
        If (earlier Is Nothing) Then
            Return Refusal("602", Nothing, "This document has not been stamped.")
        End If
        Return Receipt(earlier)
    End Function

    Private Function QueryPending(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Dim invoice As Invoice = Me.store.Find(Text(request, "uuid"))
        If (invoice Is Nothing) Then
            Return New Object() {F("error", "This account stamped no invoice with UUID " & Text(request, "uuid") & ".")}
        End If
        Return New Object() {F("status", "done"), F("xml", invoice.Stamped), F("uuid", invoice.Uuid), _
            F("uuid_status", If(invoice.CancelDate.HasValue, "cancelled", "stamped")), F("attempts", "1"), F("date", Timestamp(invoice.StampDate))}
    End Function

    Private Shared Function Receipt(ByVal invoice As Invoice) As Object()
        Return New Object() {F("xml", invoice.Stamped), F("UUID", invoice.Uuid), F("Fecha", Timestamp(invoice.StampDate)), _
            F("CodEstatus", "Comprobante timbrado satisfactoriamente"), F("SatSeal", invoice.SatSeal), F("NoCertificadoSAT", NoCertificadoSAT)}
    End Function

    Private Shared Function Refusal(ByVal code As String, ByVal uuid As String, ByVal message As String) As Object()
        Return New Object() {F("Incidencias", New XElement(Views + "Incidencia", F("Uuid", uuid), F("CodigoError", code), _
            F("MensajeIncidencia", message), F("FechaRegistro", Timestamp(Date.Now))))}
    End Function
End Class
