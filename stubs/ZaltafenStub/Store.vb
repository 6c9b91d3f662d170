' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

''' <summary>
''' The one in-memory store that the four services share: the account, its taxpayers and its
''' stamped invoices.
''' </summary>
Friend Class Store

    Public ReadOnly Username As String

    Public ReadOnly Password As String

    Public ReadOnly Taxpayers As New Dictionary(Of String, Taxpayer)

    Public ReadOnly Invoices As New List(Of Invoice)

    Public Sub New(ByVal username As String, ByVal password As String)
        Me.Username = username
        Me.Password = password
    End Sub

    Public Function Knows(ByVal username As String, ByVal password As String) As Boolean
        Return String.Equals(username, Me.Username) AndAlso String.Equals(password, Me.Password)
    End Function

    Public Function Find(ByVal uuid As String) As Invoice
        Return Me.Invoices.Find(Function(i) String.Equals(i.Uuid, uuid, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

Friend Class Taxpayer

    Public Rfc As String

    Public Status As String

    Public Coupon As String

    Public Added As String
End Class

Friend Class Invoice

    Public Uuid As String

    ''' <summary>The emitter's RFC.</summary>
    Public Rfc As String

    Public StampDate As Date

    ''' <summary>The document as sent, in the base64 text that carried it.</summary>
    Public Sent As String

    Public Stamped As String

    Public SatSeal As String

    Public CancelDate As Nullable(Of Date)

    Public Receipt As String
End Class
