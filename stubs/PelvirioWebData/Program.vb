' Stand-in for the PelvirioWebData SOAP service: starts SoapServer on 127.0.0.1 and serves until
' it is stopped. Usage: PelvirioWebData.exe [port] (default 8731).
Module Program
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim server As New SoapServer(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "webdata.xml"), port)
        Console.WriteLine("PelvirioWebData stand-in listening on 127.0.0.1:" & server.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
