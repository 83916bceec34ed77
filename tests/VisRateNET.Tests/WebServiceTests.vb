''' <summary>
''' Download, upload and delete against the web service stand-in (stubs/VisRateService).
''' </summary>
Public Class WebServiceTests
    Implements IClassFixture(Of WebServiceTests.ServiceStandIn)

    ''' <summary>
    ''' The stand-in on a free loopback port with its own copy of the data file, for the tests of
    ''' this class; the test configuration's client endpoint is pointed at that port.
    ''' </summary>
    Public Class ServiceStandIn
        Implements IDisposable
        Private ReadOnly server As Process

        Public Sub New()
            Dim free As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
            free.Start()
            Dim port As Integer = CType(free.LocalEndpoint, System.Net.IPEndPoint).Port
            free.Stop()
            Dim folder As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/VisRateService"))
            Dim data As String = IO.Path.GetTempFileName()
            IO.File.Copy(IO.Path.Combine(folder, "VisRateData.xml"), data, True)
            Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", IO.Path.Combine(folder, "bin/Debug/net48/VisRateService.exe"), port, data))
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            server = Process.Start(info)
            Assert.StartsWith("VisRateService listening", server.StandardOutput.ReadLine())

            ' Mono reads the configuration file once, at its first use, and never again: this
            ' runs before any test of the assembly calls the service.
            Dim config As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            IO.File.WriteAllText(config, Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(config), "127\.0\.0\.1:\d+", "127.0.0.1:" & port))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            server.Kill()
        End Sub
    End Class

    <Fact>
    Public Sub ValidationAcceptsAHeldCountyAndRefusesAnother()
        Assert.True(DownloadData.ValidateUser(1034, "rater", "secret"))
        Assert.False(DownloadData.ValidateUser(1001, "rater", "secret"))
    End Sub

End Class
