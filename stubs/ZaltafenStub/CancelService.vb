' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

''' <summary>
''' The cancel service: cancel, out_cancel, query_pending_cancellation and get_receipt. Results
''' are CancelaCFDResult, QueryPendingResult and ReceiptResult. Cancellations never wait here, so
''' store_pending changes nothing.
''' </summary>
Partial Public Class StubServer

    ''' <summary>
    ''' Each UUID gets a Folio: 201 cancelled now, 202 cancelled before, 205 the taxpayer has no
    ''' such UUID. uuids is Nothing when out_cancel's document could not be read.
    ''' </summary>
    Private Function Cancel(ByVal request As XElement, ByVal uuids As IEnumerable(Of String)) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("CodEstatus", BadAccount)}
        End If
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim missing As New List(Of String)
        If String.IsNullOrEmpty(rfc) Then missing.Add("taxpayer_id")
        If String.IsNullOrEmpty(Text(request, "cer")) Then missing.Add("cer")
        If String.IsNullOrEmpty(Text(request, "key")) Then missing.Add("key")
        If (missing.Count > 0) Then
            Return New Object() {F("CodEstatus", "Missing " & String.Join(", ", missing) & ".")}
        End If
        If (uuids Is Nothing) Then
            Return New Object() {F("CodEstatus", "The cancellation document is not well-formed XML.")}
        End If
        Dim now As Date = Date.Now
        Dim acuse As New XElement("Acuse", New XAttribute("Fecha", Timestamp(now)), New XAttribute("RfcEmisor", rfc))
        Dim folios As New List(Of XElement)
        Dim cancelled As New List(Of Invoice)
        For Each uuid As String In uuids
            Dim invoice As Invoice = Me.store.Find(uuid)
            Dim status As String
            If ((invoice Is Nothing) OrElse (invoice.Rfc <> rfc)) Then
                status = "205"
            ElseIf invoice.CancelDate.HasValue Then
                status = "202"
            Else
                status = "201"
                invoice.CancelDate = now
                cancelled.Add(invoice)
            End If
            folios.Add(New XElement(Views + "Folio", F("EstatusUUID", status), F("UUID", uuid)))
            acuse.Add(New XElement("Folios", New XElement("UUID", uuid), New XElement("EstatusUUID", status)))
        Next
        For Each invoice As Invoice In cancelled
            invoice.Receipt = acuse.ToString(SaveOptions.DisableFormatting)
        Next
        Return New Object() {F("Folios", folios), F("Acuse", acuse.ToString(SaveOptions.DisableFormatting)), F("Fecha", Timestamp(now)), F("RfcEmisor", rfc)}
    End Function

    ''' <summary>
    ''' The values of every element or attribute named UUID in a signed cancellation document.
    ''' </summary>
    Private Shared Function UuidsIn(ByVal document As XDocument) As IEnumerable(Of String)
        If (document Is Nothing) Then
            Return Nothing
        End If
        Dim elements As IEnumerable(Of String) = document.Descendants().Where(Function(e) e.Name.LocalName = "UUID").Select(Function(e) e.Value)
        Dim attributes As IEnumerable(Of String) = document.Descendants().Attributes().Where(Function(a) a.Name.LocalName = "UUID").Select(Function(a) a.Value)
        Return elements.Concat(attributes).ToList()
    End Function

    Private Function QueryPendingCancellation(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Dim invoice As Invoice = Me.store.Find(Text(request, "uuid"))
        If ((invoice Is Nothing) OrElse (Not invoice.CancelDate.HasValue)) Then
            Return New Object() {F("error", "No cancellation of UUID " & Text(request, "uuid") & ".")}
        End If
        Return New Object() {F("status", "done"), F("uuid", invoice.Uuid), F("uuid_status", "cancelled"), F("date", Timestamp(invoice.CancelDate.Value))}
    End Function

    ''' <summary>
    ''' type C: the cancellation receipt; type R: the stamp's TimbreFiscalDigital.
    ''' </summary>
    Private Function GetReceipt(ByVal request As XElement) As Object()
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim uuid As String = Text(request, "uuid")
        Dim type As String = Text(request, "type")
        Dim invoice As Invoice = Me.store.Find(uuid)
        Dim failure As String = Nothing
        If (Not Me.Knows(request)) Then
            failure = BadAccount
        ElseIf ((invoice Is Nothing) OrElse (invoice.Rfc <> rfc)) Then
            failure = "Taxpayer " & rfc & " has no invoice with UUID " & uuid & "."
        ElseIf ((type = "C") AndAlso (Not invoice.CancelDate.HasValue)) Then
            failure = "UUID " & uuid & " is not cancelled."
        ElseIf ((type <> "C") AndAlso (type <> "R")) Then
            failure = "Unknown receipt type " & type & "."
        End If
        If (Not (failure) Is Nothing) Then
            Return New Object() {F("uuid", uuid), F("success", false), F("taxpayer_id", rfc), F("error", failure)}
        End If
        Dim receipt As String = invoice.Receipt
        Dim day As Date = invoice.StampDate
        If (type = "R") Then
            receipt = XDocument.Parse(invoice.Stamped).Descendants(Tfd + "TimbreFiscalDigital").First().ToString(SaveOptions.DisableFormatting)
        Else
            day = invoice.CancelDate.Value
        End If
        Return New Object() {F("uuid", invoice.Uuid), F("success", true), F("receipt", receipt), F("taxpayer_id", rfc), F("date", Timestamp(day))}
    End Function
End Class
