' Stand-in server for the suite's web services and FTP sites, which cannot be had here.
' Usage: Servers <dataFolder> [httpPort=8765] [ftpPort=21]. Listens on 127.0.0.1 only and prints
' one line when both servers are ready. The FTP root is <dataFolder>/ftp.
Module Program
    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: Servers <dataFolder> [httpPort] [ftpPort]")
            Return 1
        End If
        Dim data As String = Path.GetFullPath(args(0))
        Dim httpPort As Integer = If(args.Length > 1, CInt(args(1)), 8765)
        Dim ftpPort As Integer = If(args.Length > 2, CInt(args(2)), 21)
        Directory.CreateDirectory(Path.Combine(data, "ftp"))
        Call New SoapServer(data, httpPort).Start()
        Call New FtpServer(Path.Combine(data, "ftp"), ftpPort).Start()
        Console.WriteLine("Servers ready: http://127.0.0.1:{0}/ ftp://127.0.0.1:{1}/ data {2}", httpPort, ftpPort, data)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function
End Module
