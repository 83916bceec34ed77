' A stand-in for the VisRate web service's host, because the real service cannot be had here.
' It serves IVisRateService over BasicHttpBinding on 127.0.0.1 until the process is stopped.
'   mono VisRateService.exe [port] [data file]
' The port defaults to the Port setting in the .config (0: a free one, named in the first line it
' prints); the data file to VisRateData.xml beside the exe.
Imports System.ServiceModel

Module ServiceHostMain

    Sub Main(ByVal args() As String)
        Dim port As String = System.Configuration.ConfigurationManager.AppSettings("Port")
        If args.Length > 0 Then port = args(0)
        If port = "0" Then
            Dim free As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
            free.Start()
            port = CType(free.LocalEndpoint, System.Net.IPEndPoint).Port.ToString()
            free.Stop()
        End If
        Dim dataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VisRateData.xml")
        If args.Length > 1 Then dataFile = args(1)

        VisRateService.Load(dataFile)

        Dim address As New Uri("http://127.0.0.1:" & port & "/VisRateService")
        Dim binding As New BasicHttpBinding()
        ' An upload batch carries its table schema with it, which passes the 64 KB default.
        binding.MaxReceivedMessageSize = 16777216
        binding.ReaderQuotas.MaxStringContentLength = 16777216
        Dim host As New ServiceHost(GetType(VisRateService), address)
        host.AddServiceEndpoint(GetType(IVisRateService), binding, "")
        host.Open()
        Console.WriteLine("VisRateService listening on {0} with data file {1}", address, dataFile)
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub

End Module
