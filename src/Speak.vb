Imports System.Speech.Synthesis
Imports System.Speech.Recognition

''' <summary>
''' Handles speech synthesis and recognition.
''' </summary>
Public Class Speak
    Implements IDisposable

    ''' <summary>
    ''' The speech synthesizer.
    ''' </summary>
    Public synth As New SpeechSynthesizer
    ''' <summary>
    ''' The speech recognizer.
    ''' </summary>
    Public WithEvents recognizer As New SpeechRecognitionEngine

    ''' <summary>
    ''' Miscellaneous commands for VisRate.
    ''' </summary>
    Public Enum MiscCommand
        Undo
        [Stop]
        Auto_Next
    End Enum
    ''' <summary>
    ''' Indicates that a miscellaneous command phrase was detected.
    ''' </summary>
    ''' <param name="cmd">The miscellaneous command.</param>
    Public Event MiscCommandPhraseDetected(ByVal cmd As MiscCommand)
    ''' <summary>
    ''' Indicates that the recognizer has started listening for commands and dictation.
    ''' </summary>
    Public Event StartedListening()
    ''' <summary>
    ''' Indicates that the recognizer has stopped listening for commands and dictation.
    ''' </summary>
    Public Event StoppedListening()
    ''' <summary>
    ''' Indicates that the audio state of the recognizer has changed.
    ''' </summary>
    ''' <param name="state">The state of the recognizer.</param>
    Public Event RecognizerAudioStateChanged(ByVal state As AudioState)
    ''' <summary>
    ''' Whether the recognizer should be listening or not.
    ''' </summary>
    Private _listen As Boolean = True

    ''' <summary>
    ''' The dictation grammar for the recognizer.
    ''' </summary>
    Dim gram As New DictationGrammar

    ''' <summary>
    ''' All the different severity rankings that VisRate accepts.
    ''' </summary>
    Dim severities() As String = New String() {"High", "Medium", "Mid", "Low", "H", "M", "L"}
    ''' <summary>
    ''' All the different standard distresses that VisRate accepts.
    ''' </summary>
    Dim standardDistresses() As String = New String() {"Transverse", "Alligator", "Longitudinal", "Patching", "Gator", "T", "A", "L", "P", "Long", "Trans", "Patch", "Corrigation and Waves", "C W", "Corrigated", "Sags and Humps", "S H", "Crack Seal", "C S", "Seal", "Edge Condition", "E C", "Edge"}
    ''' <summary>
    ''' All the different pathway-level distress severities that VisRate accepts.
    ''' </summary>
    Dim pathwayDistresses() As String = New String() {"Flushing", "F", "Raveling", "R V"}
    ''' <summary>
    ''' All the different full-length distresses that VisRate accepts.
    ''' </summary>
    Dim fullLengthDistresses() As String = New String() {"Rutting", "R", "Block Cracking", "Block Crack", "B C", "Block"}

    ''' <summary>
    ''' The VisRate grammars to be loaded.
    ''' </summary>
    Enum VisRateGrammar
        StandardDistress
        ExtentDistress
        FullLengthDistress
        MiscCommands
    End Enum

    ''' <summary>
    ''' Sets up the recognizer.
    ''' </summary>
    Public Sub New()
        ' Create the different grammars.
        Dim standardGrammar As New Grammar(BuildStandardGrammar)
        ' RecognizeCompleted dispatches on these names, so they must stay equal to the
        ' VisRateGrammar member names.
        standardGrammar.Name = VisRateGrammar.StandardDistress.ToString
        Dim pathwayGrammar As New Grammar(BuildExtentGrammar)
        pathwayGrammar.Name = VisRateGrammar.ExtentDistress.ToString
        Dim fullGrammar As New Grammar(BuildFullLengthGrammar)
        fullGrammar.Name = VisRateGrammar.FullLengthDistress.ToString
        Dim miscGrammar As New Grammar(BuildMiscGrammar)
        miscGrammar.Name = VisRateGrammar.MiscCommands.ToString
        ' Load the grammars into the recognizer.
        recognizer.LoadGrammar(standardGrammar)
        recognizer.LoadGrammar(pathwayGrammar)
        recognizer.LoadGrammar(fullGrammar)
        recognizer.LoadGrammar(miscGrammar)
        ' Set the default audio device and timeout intervals.
        recognizer.SetInputToDefaultAudioDevice()
        ' Up to 5 seconds of non-speech noise is accepted before the recognition completes.
        recognizer.BabbleTimeout = TimeSpan.FromSeconds(5)
        ' If no speech starts within 3 seconds, the recognition completes without a result.
        recognizer.InitialSilenceTimeout = TimeSpan.FromSeconds(3)
        ' One second of silence after speech ends the phrase. An ambiguous match ends after half a
        ' second.
        recognizer.EndSilenceTimeout = TimeSpan.FromSeconds(1)
        recognizer.EndSilenceTimeoutAmbiguous = TimeSpan.FromSeconds(0.5)
        ' Turn on the recognizer.
        ToggleRecognizerOnOff(True)

    End Sub

    ''' <summary>
    ''' Builds the grammar for miscellaneous commands.
    ''' </summary>
    ''' <returns>The completed grammar for misc commands.</returns>
    Private Function BuildMiscGrammar() As GrammarBuilder
        ' Create the different paths.
        Dim miscCommands() As String = New String() {"Undo", "Stop", "Auto Next"}
        Dim miscCommandsList As New Choices(miscCommands)

        ' Append all the builders together.
        Return New GrammarBuilder(miscCommandsList)
    End Function

    ''' <summary>
    ''' Builds the grammar for full-length distresses.
    ''' </summary>
    ''' <returns>The completed grammar for full-length distresses.</returns>
    Private Function BuildFullLengthGrammar() As GrammarBuilder
        ' Create the different paths.
        Dim fullDistressList As New Choices(fullLengthDistresses)
        Dim fullDistressesList As New GrammarBuilder(fullDistressList)
        Dim severityList As New Choices(severities)
        Dim severitiesList As New GrammarBuilder(severityList)

        ' Append all the builders together.
        Dim gramBuilder As New GrammarBuilder(fullDistressList)
        gramBuilder.Append(severitiesList)
        Return gramBuilder
    End Function

    ''' <summary>
    ''' Builds the grammar for pathway-level distresses.
    ''' </summary>
    ''' <returns>The completed grammar for pathway-level distresses.</returns>
    Private Function BuildExtentGrammar() As GrammarBuilder
        ' Create the different paths.
        Dim extents() As String = New String() {"Wheel Path", "Lane", "Localized"}
        Dim extentList As New Choices(extents)
        Dim extentsList As New GrammarBuilder(extentList)
        Dim pathwaysList As New Choices(pathwayDistresses)
        Dim pathwaysGramList As New GrammarBuilder(pathwaysList)
        Dim severityList As New Choices(severities)
        Dim severitiesList As New GrammarBuilder(severityList)

        ' Append all the builders together.
        Dim gramBuilder As New GrammarBuilder(pathwaysList)
        gramBuilder.Append(extentsList)
        gramBuilder.Append(severitiesList)
        Return gramBuilder
    End Function

    ''' <summary>
    ''' Builds the grammar for standard distresses.
    ''' </summary>
    ''' <returns>The completed grammar for standard distresses.</returns>
    Private Function BuildStandardGrammar() As GrammarBuilder
        ' Create the different paths.
        Dim distances(528) As String
        ' distances(528) has 529 slots, so the grammar accepts the whole numbers "0" through
        ' "528".
        For a = 0 To 528
            distances(a) = a.ToString
        Next
        Dim distancesList As New Choices(distances)
        Dim distancesGramList As New GrammarBuilder(distancesList)
        Dim severityList As New Choices(severities)
        Dim severitiesList As New GrammarBuilder(severityList)
        Dim distressList As New Choices(standardDistresses)
        Dim distressesList As New GrammarBuilder(distressList)

        ' Append all the builders together.
        Dim gramBuilder As New GrammarBuilder(distressList)
        gramBuilder.Append(distancesGramList)
        gramBuilder.Append(severitiesList)
        Return gramBuilder
    End Function

    ''' <summary>
    ''' Toggles the recognizer on or off. Also cancels any asynchronous recognition in progress.
    ''' </summary>
    ''' <param name="TurnOn">Whether to turn the recognizer on or off.</param>
    Private Sub ToggleRecognizerOnOff(ByVal TurnOn As Boolean)
        recognizer.RecognizeAsyncCancel()
        If TurnOn Then
            ' RecognizeAsync without a mode performs a single recognition. RecognizeCompleted then
            ' fires once per phrase or timeout and has to start listening again.
            recognizer.RecognizeAsync()
        Else
            recognizer.RecognizeAsyncStop()
        End If
    End Sub

    ''' <summary>
    ''' Triggers the RecognizerAudioStateChanged and StartedListening/StoppedListening events.
    ''' </summary>
    ''' <param name="sender">The triggering object.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub recognizer_AudioStateChanged(ByVal sender As Object, ByVal e As AudioStateChangedEventArgs) Handles recognizer.AudioStateChanged
        RaiseEvent RecognizerAudioStateChanged(e.AudioState)
        ' Every state other than Stopped raises StartedListening. That includes Silence and
        ' Speech, so it fires repeatedly as audio moves between them.
        If e.AudioState = AudioState.Stopped Then
            RaiseEvent StoppedListening()
        Else
            RaiseEvent StartedListening()
        End If
    End Sub

    ''' <summary>
    ''' Handles the grammar detected by the recognizer if recognition is not cancelled, no error occurred, the result exists, the confidence is high enough, and the grammar exists.
    ''' </summary>
    ''' <param name="sender">The triggering object.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub recognizer_RecognizeCompleted(ByVal sender As Object, ByVal e As RecognizeCompletedEventArgs) Handles recognizer.RecognizeCompleted
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Exit Sub
        End If
        If e.Result Is Nothing Then
            ' Nothing was heard before the initial silence timeout, or nothing a grammar holds:
            ' listening goes on.
            If Listen Then ToggleRecognizerOnOff(True)
            Exit Sub
        End If
        ' Confidence must be strictly above 0.85, so a result at exactly 0.85 is dropped, and
        ' listening goes on.
        If e.Result.Confidence <= 0.85 Then
            If Listen Then ToggleRecognizerOnOff(True)
            Exit Sub
        End If
        If e.Result.Grammar Is Nothing Then
            If Listen Then ToggleRecognizerOnOff(True)
            Exit Sub
        End If
        ' A grammar whose name is not listed here raises nothing.
        Select Case e.Result.Grammar.Name
            Case VisRateGrammar.StandardDistress.ToString
                Dim firstVal As String = ""
                Dim splitResult() As String = Nothing
                For a = 0 To standardDistresses.Length - 1
                    ' The trailing space stops a short entry such as "T" from matching the start
                    ' of a longer word. The first entry that matches wins, so "Edge Condition"
                    ' must stay ahead of "Edge" in standardDistresses, or "Edge Condition 10 H"
                    ' would match "Edge " instead.
                    firstVal = standardDistresses(a) & " "
                    If e.Result.Text.ToLower.StartsWith(firstVal.ToLower) Then
                        ' Removing the whole distress prefix, including any multi-word one, leaves
                        ' the distance and the severity. For example, "Alligator 40 High" becomes
                        ' "40 High", which splits into {"40", "High"}.
                        splitResult = e.Result.Text.Replace(firstVal, "").Split(" ")
                        Exit For
                    End If
                Next
                ' Exactly two tokens must remain after the distress: the distance and the
                ' severity.
                If splitResult.Length = 2 Then
                    ' First, check the distress.
                    Select Case firstVal.ToLower.Trim
                        ' This list repeats every entry of standardDistresses in lowercase. A
                        ' distress added to the array but not here will throw.
                        Case "transverse", "trans", "t", "longitudinal", "long", "l", "patch", "patching", "p", "alligator", "gator", "a", "corrigation and waves", "corrigated", "c w", "sags and humps", "s h", "crack seal", "c s", "seal", "edge condition", "edge", "e c"
                        Case Else
                            Throw New ArgumentException("Invalid distress detected in standard distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(0), e.Result.Text))
                    End Select
                    ' Second, check the distance.
                    If Not IsNumeric(splitResult(0)) Then
                        Throw New ArgumentException("Invalid distance detected in standard distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(1), e.Result.Text))
                    End If
                    ' Third, check the severity.
                    Select Case splitResult(1).ToUpper
                        Case "L", "LOW", "M", "MEDIUM", "MID", "H", "HIGH"
                        Case Else
                            Throw New ArgumentException("Invalid severity detected in standard distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(2), e.Result.Text))
                    End Select
                Else
                    Throw New ArgumentException("Invalid standard distress phrase detected.", String.Format("Phrase={0}", e.Result.Text))
                End If
            Case VisRateGrammar.ExtentDistress.ToString
                Dim firstVal As String = ""
                Dim splitResult() As String = Nothing
                For a = 0 To pathwayDistresses.Length - 1
                    firstVal = pathwayDistresses(a) & " "
                    If e.Result.Text.ToLower.StartsWith(firstVal.ToLower) Then
                        ' Wheel Path is joined with an underscore so the extent stays one token,
                        ' and the text is lowercased. For example, "Flushing Wheel Path High"
                        ' becomes "wheel_path high", which splits into {"wheel_path", "high"}.
                        splitResult = e.Result.Text.Replace(firstVal, "").ToLower.Replace("wheel path", "wheel_path").Split(" ")
                        Exit For
                    End If
                Next
                If splitResult.Length = 2 Then
                    ' First, check the distress.
                    Select Case firstVal.ToLower.Trim
                        ' This list must cover every entry of pathwayDistresses in lowercase.
                        Case "flushing", "f", "raveling", "r v"
                        Case Else
                            Throw New ArgumentException("Invalid distress detected in extent distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(0), e.Result.Text))
                    End Select
                    ' Second, check the extent.
                    Select Case splitResult(0).ToLower
                        Case "wheel_path", "localized", "lane"
                        Case Else
                            Throw New ArgumentException("Invalid extent detected in extent distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(1), e.Result.Text))
                    End Select
                    ' Third, check the severity.
                    Select Case splitResult(1).ToUpper
                        Case "L", "LOW", "M", "MEDIUM", "MID", "H", "HIGH"
                        Case Else
                            Throw New ArgumentException("Invalid severity detected in extent distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(2), e.Result.Text))
                    End Select
                Else
                    Throw New ArgumentException("Invalid extent distress phrase detected.", String.Format("Phrase={0}", e.Result.Text))
                End If
            Case VisRateGrammar.FullLengthDistress.ToString
                Dim firstVal As String = ""
                Dim splitResult As String = Nothing
                For a = 0 To fullLengthDistresses.Length - 1
                    ' List order matters here too. "Block Cracking" and "Block Crack" must come
                    ' before "Block", because "block cracking m" also starts with "block ".
                    firstVal = fullLengthDistresses(a) & " "
                    If e.Result.Text.ToLower.StartsWith(firstVal.ToLower) Then
                        ' Only the severity remains after the prefix, for example "Block Cracking
                        ' M" becomes "M".
                        splitResult = e.Result.Text.Replace(firstVal, "")
                        Exit For
                    End If
                Next
                ' First, check the distress.
                Select Case firstVal.ToLower.Trim
                    ' This list must cover every entry of fullLengthDistresses in lowercase.
                    Case "rutting", "r", "block crack", "block cracking", "block", "b c"
                    Case Else
                        Throw New ArgumentException("Invalid distress detected in full length distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(0), e.Result.Text))
                End Select
                ' Second, check the severity.
                Select Case splitResult.ToUpper
                    Case "L", "LOW", "M", "MEDIUM", "MID", "H", "HIGH"
                    Case Else
                        Throw New ArgumentException("Invalid severity detected in full length distress phrase.", String.Format("Value={0}; Phrase={1}", splitResult(2), e.Result.Text))
                End Select
            Case VisRateGrammar.MiscCommands.ToString
                ' Matching is case-insensitive because both sides are lowercased.
                Select Case e.Result.Text.ToLower
                    Case MiscCommand.Stop.ToString.ToLower
                        RaiseEvent MiscCommandPhraseDetected(MiscCommand.Stop)
                    Case MiscCommand.Undo.ToString.ToLower
                        RaiseEvent MiscCommandPhraseDetected(MiscCommand.Undo)
                    ' The underscore becomes a space to match the spoken "Auto Next". Renaming a
                    ' MiscCommand member must go with the same change to the phrases in
                    ' BuildMiscGrammar.
                    Case MiscCommand.Auto_Next.ToString.Replace("_", " ").ToLower
                        RaiseEvent MiscCommandPhraseDetected(MiscCommand.Auto_Next)
                    Case Else
                        Throw New ArgumentException("Invalid misc command phrase detected.", String.Format("Phrase={0}", e.Result.Text))
                End Select
        End Select
        ' The recognizer only restarts when Listen is still True. A cancelled or failed recognition
        ' above skips this restart.
        If Listen Then
            ToggleRecognizerOnOff(True)
        End If

    End Sub

    ''' <summary>
    ''' Indicates that the input to the recognizer was rejected.
    ''' </summary>
    ''' <param name="sender">The triggering object.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub recognizer_SpeechRecognitionRejected(ByVal sender As Object, ByVal e As SpeechRecognitionRejectedEventArgs) Handles recognizer.SpeechRecognitionRejected

    End Sub

    ''' <summary>
    ''' Toggles whether recognition asynchronously should occur.
    ''' </summary>
    ''' <value>True to turn listening on, false to turn it off.</value>
    ''' <returns>Whether or not the recognizer should be listening.</returns>
    Public Property Listen() As Boolean
        Get
            Return _listen
        End Get
        Set(ByVal value As Boolean)
            ' The stored value is what RecognizeCompleted checks before restarting recognition.
            _listen = value
            ToggleRecognizerOnOff(value)
        End Set
    End Property

#Region "IDisposable Support"
    ''' <summary>
    ''' Keeps track of whether the object is disposed.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' This code added by Visual Basic to correctly implement the disposable pattern.
    ''' </summary>
    ''' <param name="disposing">Whether or not the object is being disposed.</param>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' Stop is only requested while the recognizer is not already stopped.
                If recognizer.AudioState <> AudioState.Stopped Then
                    recognizer.RecognizeAsyncStop()
                End If
                recognizer.Dispose()
                synth.Dispose()
            End If

        End If
        ' The object is marked disposed whether or not disposing is True.
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' This code added by Visual Basic to correctly implement the disposable pattern.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
