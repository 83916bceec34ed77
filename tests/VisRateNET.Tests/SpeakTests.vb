Imports System.Speech.Recognition

Public Class SpeakTests

    ''' <summary>
    ''' Speaks the phrases and then "Auto Next" into a fresh input, and returns what the recognizer
    ''' made of each (in the order their handlers ended) once Speak has raised Auto_Next, so it went
    ''' on listening after them.
    ''' </summary>
    Private Shared Function Hear(ByVal ParamArray phrases() As String) As List(Of RecognitionResult)
        Dim input As String = IO.Path.GetTempFileName()
        ' The input file is named before Speak is constructed.
        Environment.SetEnvironmentVariable("VISRATE_SPEECH_INPUT", input)
        Dim results As New List(Of RecognitionResult)
        Dim autoNext As New Threading.ManualResetEvent(False)
        Using speech As New Speak
            AddHandler speech.recognizer.RecognizeCompleted,
                Sub(sender, e)
                    ' The lock is there because the handler may run on the recognizer's thread
                    ' while the list is read here.
                    SyncLock results
                        results.Add(e.Result)
                    End SyncLock
                End Sub
            ' "Auto Next" is written last, so its event marks that all the phrases before it were
            ' heard.
            AddHandler speech.MiscCommandPhraseDetected, Sub(cmd) If cmd = Speak.MiscCommand.Auto_Next Then autoNext.Set()
            IO.File.AppendAllText(input, String.Join(vbLf, phrases) & vbLf & "Auto Next" & vbLf)
            Assert.True(autoNext.WaitOne(10000))
            ' One result for each phrase plus one for "Auto Next".
            Assert.True(Threading.SpinWait.SpinUntil(Function() results.Count = phrases.Length + 1, 1000))
        End Using
        Return results
    End Function

    <Fact>
    Public Sub AutoNextSpokenOnARatingFormSavesAndAdvancesTheSegment()
        TestDatabase.Create()
        ' With voice on, the rating form shows its voice panel (Panel6).
        TestDatabase.Execute("update properties set UseVoice = 1")
        Dim input As String = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("VISRATE_SPEECH_INPUT", input)
        Using rate As New frmFlex(New clsRoadInfo(42, "Main St", 0, 0.2D, 0, 0.1D, "NB - Northbound", "AB", New clsApplicationProperties()))
            rate.Show()
            Assert.True(rate.Panel6.Visible)
            IO.File.AppendAllText(input, "Auto Next" & vbLf)
            Dim waited As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            ' Messages are pumped for up to 10 seconds until the segment start moves off 0.000.
            Do While rate.lblSegBMP.Text = "0.000" AndAlso waited.ElapsedMilliseconds < 10000
                Application.DoEvents()
            Loop
            ' The next segment starts at 0.100, the end of the first 0.1-mile segment.
            Assert.Equal("0.100", rate.lblSegBMP.Text)
        End Using
        ' The saved rating ends where the segment ended.
        Assert.Equal(0.1D, CDec(TestDatabase.Scalar("select EMP from SurfaceCondition")))
    End Sub

    <Fact>
    Public Sub AlligatorPhrasePassesTheChecks()
        Assert.Contains(Hear("Alligator 40 High"), Function(r) r.Grammar.Name = "StandardDistress" AndAlso r.Text = "Alligator 40 High")
    End Sub

    <Fact>
    Public Sub PhraseNoGrammarHoldsGivesNoResult()
        ' "forty" spelled out matches no grammar, and such a phrase gives a result of Nothing.
        Assert.Contains(Nothing, Hear("Alligator forty High"))
    End Sub

End Class
