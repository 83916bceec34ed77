Imports System.Speech.Recognition

Public Class SpeakTests

    ''' <summary>
    ''' Speaks the phrases and then "Auto Next" into a fresh input, and returns what the recognizer
    ''' made of each once Speak has raised Auto_Next (so it went on listening after them).
    ''' </summary>
    Private Shared Function Hear(ByVal ParamArray phrases() As String) As List(Of RecognitionResult)
        Dim input As String = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("VISRATE_SPEECH_INPUT", input)
        Dim results As New List(Of RecognitionResult)
        Dim autoNext As New Threading.ManualResetEvent(False)
        Using speech As New Speak
            AddHandler speech.recognizer.RecognizeCompleted, Sub(sender, e) results.Add(e.Result)
            AddHandler speech.MiscCommandPhraseDetected, Sub(cmd) If cmd = Speak.MiscCommand.Auto_Next Then autoNext.Set()
            IO.File.AppendAllText(input, String.Join(vbLf, phrases) & vbLf & "Auto Next" & vbLf)
            Assert.True(autoNext.WaitOne(10000))
        End Using
        Return results
    End Function

    <Fact>
    Public Sub AlligatorPhrasePassesTheChecks()
        Dim result As RecognitionResult = Hear("Alligator 40 High")(0)
        Assert.Equal("StandardDistress", result.Grammar.Name)
        Assert.Equal("Alligator 40 High", result.Text)
    End Sub

    <Fact>
    Public Sub PhraseNoGrammarHoldsGivesNoResult()
        Assert.Null(Hear("Alligator forty High")(0))
    End Sub

End Class
