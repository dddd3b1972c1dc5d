' VendorServer - a stand-in for the vendor's web server, which cannot be had.
' Order posts to fixed http URLs of the vendor; Mono's WebRequest sends them to the proxy named in
' http_proxy, so with http_proxy=http://127.0.0.1:PORT/ this program receives them whole.
' Start:  mono VendorServer.exe [PORT [DATA-FOLDER]]   (port 8765 and VendorData beside the exe by default)
' It runs until it is killed.
Imports System.Threading

Module Program

    Sub Main(ByVal args() As String)
        Dim port As Integer = 8765
        If args.Length > 0 Then port = CInt(args(0))
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VendorData")
        If args.Length > 1 Then folder = args(1)

        Dim server As New VendorServer(port, folder)
        server.Start()
        Console.WriteLine("VendorServer (stand-in) listening on port " & port & ", data in " & folder)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
