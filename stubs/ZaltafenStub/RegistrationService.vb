' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

''' <summary>
''' The registration service: add, edit and delete a taxpayer of the account. The result is
''' RegistrationResult.
''' </summary>
Partial Public Class StubServer

    Private Function Register(ByVal op As String, ByVal request As XElement) As Object()
        If (Not Me.store.Knows(Text(request, "reseller_username"), Text(request, "reseller_password"))) Then
            Return Registration(false, BadAccount)
        End If
        Dim rfc As String = Text(request, "taxpayer_id")
        Dim taxpayer As Taxpayer = Nothing
        Dim known As Boolean = ((Not (rfc) Is Nothing) AndAlso Me.store.Taxpayers.TryGetValue(rfc, taxpayer))
        If (op = "add") Then
            If String.IsNullOrEmpty(rfc) Then
                Return Registration(false, "taxpayer_id is empty.")
            End If
            If known Then
                Return Registration(false, "Taxpayer " & rfc & " is already registered.")
            End If
            Me.store.Taxpayers.Add(rfc, New Taxpayer With {.Rfc = rfc, .Status = "A", .Coupon = Text(request, "coupon"), .Added = Text(request, "added")})
            Return Registration(true, "Taxpayer " & rfc & " registered.")
        End If
        If (Not known) Then
            Return Registration(false, "Taxpayer " & rfc & " is not registered.")
        End If
        If (op = "edit") Then
            taxpayer.Status = Text(request, "status")
            Return Registration(true, "Taxpayer " & rfc & " now has status " & taxpayer.Status & ".")
        End If
        Me.store.Taxpayers.Remove(rfc)
        Return Registration(true, "Taxpayer " & rfc & " deleted.")
    End Function

    Private Shared Function Registration(ByVal success As Boolean, ByVal message As String) As Object()
        Return New Object() {F("message", message), F("success", success)}
    End Function
End Class
