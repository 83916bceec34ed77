''' <summary>
''' The DMI path against the simulator (stubs/DMI) on a socat pseudo-terminal pair.
''' </summary>
Public Class DMITests

    ''' <summary>
    ''' socat and the simulator, started for one test and ended with it; Log is the simulator's
    ''' record of commands ("&lt; ") and replies ("&gt; ").
    ''' </summary>
    Friend Class SimulatedDMI
        Implements IDisposable
        Public ReadOnly Port As String = IO.Path.Combine(IO.Path.GetTempPath(), "visrate-dmi-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly socat As Process
        Private ReadOnly simulator As Process
        Private ReadOnly _log As New Text.StringBuilder

        Public Sub New(ByVal feetPerPulse As String, ByVal mph As String)
            socat = Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={0}-sim", Port))
            WaitFor(Function() IO.File.Exists(Port) AndAlso IO.File.Exists(Port & "-sim"))
            Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1}-sim {2} {3}", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DMISimulator.exe"), Port, feetPerPulse, mph))
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            simulator = Process.Start(info)
            AddHandler simulator.OutputDataReceived, AddressOf OnOutput
            simulator.BeginOutputReadLine()
            WaitFor(Function() Log.Contains("DMI simulator on"))
        End Sub

        Private Sub OnOutput(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            SyncLock _log
                _log.AppendLine(e.Data)
            End SyncLock
        End Sub

        Public ReadOnly Property Log As String
            Get
                SyncLock _log
                    Return _log.ToString()
                End SyncLock
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            simulator.Kill()
            socat.Kill()
        End Sub
    End Class

    ''' <summary>
    ''' Pumps the form messages until the condition holds, for at most 20 seconds.
    ''' </summary>
    Friend Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    <Fact>
    Public Sub InitializeReadsTheCalibrationSetsTheStartAndEnablesContinue()
        Using dmi As New SimulatedDMI("0.3", "30")
            Dim init As New DMI_Initialize(dmi.Port, 1.5D)
            init.Show()
            Dim btnContinue As Control = init.Controls.Find("btnContinue", True)(0)
            WaitFor(Function() btnContinue.Enabled)
            init.Close()
            Assert.Equal(0.3D, init.CalibrationRatio)
            ' 1.5 miles at 0.3 feet per pulse is 26400 pulses, hex 6720.
            Assert.Contains("< :S:S0 6720|", dmi.Log)
        End Using
    End Sub

End Class
