' Stand-in for the Zaltafen SOAP services, for local runs and tests; not part of the library.
Option Strict Off
Option Explicit On

Module Program

    ''' <summary>
    ''' ZaltafenStub.exe [prefix] [username] [password]; serves until the process is killed.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Dim prefix As String = If(args.Length > 0, args(0), "http://localhost:8080/")
        Dim username As String = If(args.Length > 1, args(1), "demo")
        Dim password As String = If(args.Length > 2, args(2), "demo")
        Dim server As New StubServer(prefix, username, password)
        server.Start()
        Console.WriteLine("Zaltafen stand-in listening on " & prefix & "servicios/soap/{stamp|cancel|registration|utilities}")
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
