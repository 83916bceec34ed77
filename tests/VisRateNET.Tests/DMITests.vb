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
        ''' <summary>
        ''' Each instance gets its own path under the temp directory, so runs don't share a link.
        ''' socat makes this link for the program and a sibling ending in "-sim" for the simulator.
        ''' </summary>
        Public ReadOnly Port As String = IO.Path.Combine(IO.Path.GetTempPath(), "visrate-dmi-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly socat As Process
        Private ReadOnly simulator As Process
        Private ReadOnly _log As New Text.StringBuilder

        Public Sub New(ByVal feetPerPulse As String, ByVal mph As String)
            ' Two raw pseudo-terminals with echo off are joined back to back. What the program
            ' writes to Port comes out at Port-sim, and the simulator's replies flow back.
            socat = Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={0}-sim", Port))
            ' socat creates the links asynchronously, so nothing opens them until both exist.
            ' WaitFor fails the test after 20 seconds.
            WaitFor(Function() IO.File.Exists(Port) AndAlso IO.File.Exists(Port & "-sim"))
            ' The simulator runs under mono from the test output directory. Its arguments are its
            ' end of the pair, the feet-per-pulse calibration and the speed.
            Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1}-sim {2} {3}", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DMISimulator.exe"), Port, feetPerPulse, mph))
            info.UseShellExecute = False
            ' Redirecting standard output, which needs UseShellExecute off, is what fills the log.
            info.RedirectStandardOutput = True
            simulator = Process.Start(info)
            ' The handler is attached before BeginOutputReadLine, so asynchronous reading starts
            ' with a listener in place.
            AddHandler simulator.OutputDataReceived, AddressOf OnOutput
            simulator.BeginOutputReadLine()
            ' The constructor returns only after the simulator's startup line has been logged, so
            ' a test never writes before the simulator is up.
            WaitFor(Function() Log.Contains("DMI simulator on"))
        End Sub

        ''' <summary>
        ''' Asynchronous output lines arrive on another thread, so appends are locked against Log
        ''' reads from the test thread.
        ''' </summary>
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

    <Fact>
    Public Sub InitializeReadsTheCalibrationSetsTheStartAndEnablesContinue()
        Using dmi As New SimulatedDMI("0.3", "30")
            ' 1.5 is the starting distance the form converts to pulses with the calibration it
            ' reads from the device.
            Dim init As New DMI_Initialize(dmi.Port, 1.5D)
            init.Show()
            ' Controls.Find with True searches nested controls. The button turns on only after the
            ' device exchange, and WaitFor polls for that.
            Dim btnContinue As Control = init.Controls.Find("btnContinue", True)(0)
            WaitFor(Function() btnContinue.Enabled)
            init.Close()
            Assert.Equal(0.3D, init.CalibrationRatio)
            ' 1.5 miles at 0.3 feet per pulse is 26400 pulses, hex 6720.
            Assert.Contains("< :S:S0 6720|", dmi.Log)
        End Using
    End Sub

    <Fact>
    Public Sub RunningTheDMISavesAndAdvancesEachSegmentAtItsEndUntilHold()
        TestDatabase.Create()
        For Each reversed As Boolean In {False, True}
            Using dmi As New SimulatedDMI("0.3", "60"), main As New frmMain()
                Environment.SetEnvironmentVariable("VISRATE_DMI_PORT", dmi.Port)
                main.Show()
                ' New Road with Use DMI on the simulator's port; Continue once the DMI is set.
                Answer(Function(f) TypeOf f Is frmNewRd,
                       Sub(f)
                           Dim d As frmNewRd = DirectCast(f, frmNewRd)
                           d.txtRoadNumber.Text = "00050"
                           d.txtRoadName.Text = "Main St"
                           d.txtRater.Text = "AB"
                           d.chkReverse.Checked = reversed
                           d.txtRdBMP.Text = If(reversed, "0.1", "0")
                           d.txtRdEMP.Text = If(reversed, "0", "0.1")
                           d.txtSegBMP.Text = d.txtRdBMP.Text
                           d.cboLen.Text = "0.01"
                           d.cboLane.SelectedIndex = 3
                           d.chkDMI.Checked = True
                           d.cboSerial.SelectedItem = dmi.Port
                           ' This Answer is queued from inside frmNewRd's handler, and it matches
                           ' the DMI_Initialize dialog only once its Continue button is enabled.
                           Answer(Function(g) TypeOf g Is DMI_Initialize AndAlso DirectCast(g, DMI_Initialize).btnContinue.Enabled,
                                  Sub(g) DirectCast(g, DMI_Initialize).btnContinue.PerformClick())
                           d.btnOk.PerformClick()
                       End Sub)
                main.mnuNewRoad.PerformClick()
                Dim rate As frmRate = DirectCast(main.tcRating.SelectedTab.Controls(0), frmRate)
                rate.btnRun.PerformClick()
                ' 0.01 mile on from the start the first segment is saved and the next one begins.
                WaitFor(Function() rate.RoadInfo.SegBMP = If(reversed, 0.09D, 0.01D))
                ' Hold by its button, and on the reversed road by the F4 shortcut.
                If reversed Then
                    Press(rate, Keys.F4)
                Else
                    rate.btnHold.PerformClick()
                End If
                WaitFor(Function() rate.DMI_Stopped)
                ' Counts ":R:T" reads in the simulator log. Splitting yields one more piece than
                ' there are matches, which doesn't matter because only the change is compared.
                Dim reads As Func(Of Integer) = Function() dmi.Log.Split(New String() {"< :R:T"}, StringSplitOptions.None).Length
                Dim start As DateTime = DateTime.Now.AddMilliseconds(300)
                WaitFor(Function() DateTime.Now > start)
                ' Two equal counts taken 300 ms apart show that reads stopped after the hold.
                Dim held As Integer = reads()
                start = DateTime.Now.AddMilliseconds(300)
                WaitFor(Function() DateTime.Now > start)
                Assert.Equal(held, reads())
                ' Replies read before the form handles the first past a segment's end advance it
                ' once: two at a time past the road's end step one segment, and three on the last
                ' segment save it and prompt once (No closes the form).
                Dim prompts As New List(Of Form)
                ' The end-of-road prompt is modal, so a timer presses No from its message loop.
                ' The prompts list makes sure each prompt is answered and counted once.
                Dim answering As New Timer() With {.Interval = 50}
                AddHandler answering.Tick, Sub()
                                               For Each c As frmClosing In Application.OpenForms.OfType(Of frmClosing)().Where(Function(x) x.Visible AndAlso Not prompts.Contains(x)).ToArray()
                                                   prompts.Add(c)
                                                   c.btnNo.PerformClick()
                                               Next
                                           End Sub
                answering.Start()
                ' The reply handler is private, so reflection calls it directly and synchronously,
                ' several replies at a time.
                Dim incoming As Reflection.MethodInfo = GetType(frmRate).GetMethod("Communication_IncomingMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim segs As New List(Of Decimal)
                ' Eight pairs of replies then a triple. The loop ends early once the form has
                ' closed and its tab is gone.
                For Each n As Integer In {2, 2, 2, 2, 2, 2, 2, 2, 3}
                    If main.tcRating.TabPages.Count = 0 Then Exit For
                    For i As Integer = 1 To n
                        ' 0x700 pulses at 0.3 ft read as 0.1018 mile.
                        incoming.Invoke(rate, New Object() {If(reversed, ":T0 0 0 9|00", ":T0 700 0 1|00")})
                    Next
                    start = DateTime.Now.AddMilliseconds(200)
                    WaitFor(Function() DateTime.Now > start)
                    segs.Add(rate.RoadInfo.SegBMP)
                Next
                answering.Dispose()
                ' There are nine entries. Forward they run 0.02 to 0.09 and then 0.09 again;
                ' reversed they run 0.08 to 0.01 and then 0.01 again. The repeat is the last
                ' segment, saved without advancing.
                Assert.Equal(Enumerable.Range(2, 8).Concat({9}).Select(Function(k) If(reversed, 0.1D - k * 0.01D, k * 0.01D)), segs)
                Assert.Equal(1, prompts.Count)
                Assert.Equal(0, main.tcRating.TabPages.Count)
                rate.blnsaved = True
            End Using
        Next
        ' The ten forward rows 0.00-0.01 to 0.09-0.10 are followed by the same ten in descending
        ' order from the reversed run, in RatingID order.
        Assert.Equal(Enumerable.Range(0, 10).Concat(Enumerable.Range(0, 10).Reverse()).Select(Function(k) String.Format("{0:0.00}-{1:0.00}", k * 0.01D, k * 0.01D + 0.01D)),
                     Rows("select BMP, EMP from SurfaceCondition order by RatingID"))
    End Sub

    Private Shared Function Rows(ByVal sql As String) As String()
        Dim dt As New DataTable()
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & TestDatabase.Path)
            conn.Open()
            dt.Load(New Mono.Data.Sqlite.SqliteCommand(sql, conn).ExecuteReader())
        End Using
        ' Two-place formatting makes stored decimals comparable with the expected strings.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format("{0:0.00}-{1:0.00}", CDec(r(0)), CDec(r(1)))).ToArray()
    End Function

End Class
