' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

''' <summary>
''' The utilities service: datetime, report_total, report_uuid and get_xml. Results are
''' DateResult, ReportTotalResult, ReportUUIDResult and XMLResult.
''' </summary>
Partial Public Class StubServer

    Private Function CurrentTime(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Return New Object() {F("datetime", Timestamp(Date.Now))}
    End Function

    Private Function ReportTotal(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim stamps As List(Of Invoice) = Me.Stamps(request)
        Dim rows = From taxpayer In Me.store.Taxpayers.Keys _
                   Where ((rfc Is Nothing) OrElse (taxpayer = rfc)) _
                   Select New XElement(Views + "ReportTotal", F("total", stamps.Where(Function(i) i.Rfc = taxpayer).Count()), F("taxpayer_id", taxpayer))
        Return New Object() {F("result", rows.ToList())}
    End Function

    Private Function ReportUuid(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Dim rows = From invoice In Me.Stamps(request) _
                   Select New XElement(Views + "ReportUUID", F("date", Timestamp(invoice.StampDate)), F("uuid", invoice.Uuid))
        Return New Object() {F("invoices", rows.ToList())}
    End Function

    ''' <summary>
    ''' The stamps of taxpayer_id (of every taxpayer when it is not sent) between date_from and
    ''' date_to, each bound only when sent.
    ''' </summary>
    Private Function Stamps(ByVal request As XElement) As List(Of Invoice)
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim from As Nullable(Of Date) = DateField(request, "date_from")
        Dim until As Nullable(Of Date) = DateField(request, "date_to")
        Return Me.store.Invoices.FindAll(Function(i) ((rfc Is Nothing) OrElse (i.Rfc = rfc)) _
            AndAlso ((Not from.HasValue) OrElse (i.StampDate >= from.Value)) _
            AndAlso ((Not until.HasValue) OrElse (i.StampDate <= until.Value)))
    End Function

    Private Function GetXml(ByVal request As XElement) As Object()
        If (Not Me.Knows(request)) Then
            Return New Object() {F("error", BadAccount)}
        End If
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim invoice As Invoice = Me.store.Find(Text(request, "uuid"))
        If ((invoice Is Nothing) OrElse ((Not (rfc) Is Nothing) AndAlso (invoice.Rfc <> rfc))) Then
            Return New Object() {F("error", "No stamped invoice with UUID " & Text(request, "uuid") & ".")}
        End If
        Return New Object() {F("xml", invoice.Stamped)}
    End Function
End Class
