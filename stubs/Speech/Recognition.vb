' Stand-in for System.Speech.Recognition, which Mono lacks (the recognizer and its microphone are a
' Windows engine and device): the members Speak calls. The default audio device is a text file named
' by the environment variable VISRATE_SPEECH_INPUT: each line appended to it after the input is set is
' taken as one spoken phrase. A recognition runs on its own thread: it matches the phrase against the
' loaded grammars (GrammarBuilder sequences of Choices; the dictation grammar matches nothing) and
' raises RecognizeCompleted with the matching grammar, the grammar's words and confidence 1. A phrase
' no grammar holds raises SpeechRecognitionRejected and ends without a result, as does hearing nothing
' within InitialSilenceTimeout (zero waits without end). AudioStateChanged follows: Silence while
' listening, Speech while a phrase is taken, Stopped when a recognition ends.
Namespace Global.System.Speech.Recognition

    Public Enum AudioState
        Stopped
        Silence
        Speech
    End Enum

    Public Class Choices
        Friend Phrases As New List(Of String)
        Public Sub New(ByVal ParamArray phrases As String())
            Me.Phrases.AddRange(phrases)
        End Sub
    End Class

    Public Class GrammarBuilder
        Friend Parts As New List(Of Choices)
        Public Sub New()
        End Sub
        Public Sub New(ByVal alternateChoices As Choices)
            Parts.Add(alternateChoices)
        End Sub
        Public Sub Append(ByVal builder As GrammarBuilder)
            Parts.AddRange(builder.Parts)
        End Sub
    End Class

    Public Class Grammar
        Public Property Name As String
        Friend Builder As GrammarBuilder
        Public Sub New(ByVal builder As GrammarBuilder)
            Me.Builder = builder
        End Sub
        Protected Sub New()
        End Sub
    End Class

    Public Class DictationGrammar
        Inherits Grammar
        Public Sub New()
        End Sub
    End Class

    Public Class RecognitionResult
        Public Property Text As String
        Public Property Confidence As Single
        Public Property Grammar As Grammar
    End Class

    Public Class AudioStateChangedEventArgs
        Inherits EventArgs
        Public Property AudioState As AudioState
    End Class

    Public Class RecognizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Public Property Result As RecognitionResult
        Public Sub New(ByVal result As RecognitionResult, ByVal [error] As Exception, ByVal cancelled As Boolean)
            MyBase.New([error], cancelled, Nothing)
            Me.Result = result
        End Sub
    End Class

    Public Class SpeechRecognitionRejectedEventArgs
        Inherits EventArgs
    End Class

    Public Class SpeechRecognitionEngine
        Implements IDisposable

        Public Event AudioStateChanged As EventHandler(Of AudioStateChangedEventArgs)
        Public Event RecognizeCompleted As EventHandler(Of RecognizeCompletedEventArgs)
        Public Event SpeechRecognitionRejected As EventHandler(Of SpeechRecognitionRejectedEventArgs)

        Public Property BabbleTimeout As TimeSpan
        Public Property InitialSilenceTimeout As TimeSpan
        Public Property EndSilenceTimeout As TimeSpan
        Public Property EndSilenceTimeoutAmbiguous As TimeSpan

        Private _audioState As AudioState = AudioState.Stopped
        Private grammars As New List(Of Grammar)
        Private inputPath As String
        Private inputPosition As Long
        ' The recognition in progress, Nothing when none runs; cancelling clears it.
        Private running As Object

        Public ReadOnly Property AudioState As AudioState
            Get
                Return _audioState
            End Get
        End Property

        Public Sub LoadGrammar(ByVal grammar As Grammar)
            grammars.Add(grammar)
        End Sub

        ' Only what is written after this call is heard.
        Public Sub SetInputToDefaultAudioDevice()
            inputPath = Environment.GetEnvironmentVariable("VISRATE_SPEECH_INPUT")
            inputPosition = 0
            If inputPath <> "" AndAlso IO.File.Exists(inputPath) Then inputPosition = New IO.FileInfo(inputPath).Length
        End Sub

        Public Sub RecognizeAsync()
            Dim token As New Object
            SyncLock Me
                If running IsNot Nothing Then Throw New InvalidOperationException("A recognition is already running.")
                running = token
            End SyncLock
            Dim worker As New Threading.Thread(AddressOf Recognize)
            worker.IsBackground = True
            worker.Start(token)
        End Sub

        Public Sub RecognizeAsyncCancel()
            SyncLock Me
                running = Nothing
            End SyncLock
        End Sub

        Public Sub RecognizeAsyncStop()
            RecognizeAsyncCancel()
        End Sub

        Private Sub Recognize(ByVal token As Object)
            SetAudioState(AudioState.Silence)
            Dim started As DateTime = DateTime.Now
            Dim phrase As String = Nothing
            Dim cancelled As Boolean = False
            Do
                SyncLock Me
                    If running IsNot token Then
                        cancelled = True
                        Exit Do
                    End If
                    phrase = ReadPhrase()
                End SyncLock
                If phrase <> "" Then Exit Do
                If InitialSilenceTimeout > TimeSpan.Zero AndAlso DateTime.Now - started >= InitialSilenceTimeout Then Exit Do
                Threading.Thread.Sleep(100)
            Loop
            Dim result As RecognitionResult = Nothing
            If phrase <> "" Then
                SetAudioState(AudioState.Speech)
                result = Match(phrase)
                If result Is Nothing Then RaiseEvent SpeechRecognitionRejected(Me, New SpeechRecognitionRejectedEventArgs)
            End If
            SyncLock Me
                If running Is token Then running = Nothing
            End SyncLock
            SetAudioState(AudioState.Stopped)
            RaiseEvent RecognizeCompleted(Me, New RecognizeCompletedEventArgs(result, Nothing, cancelled))
        End Sub

        ' The next whole line of the input, or Nothing when none has been written yet.
        Private Function ReadPhrase() As String
            If inputPath = "" OrElse Not IO.File.Exists(inputPath) Then Return Nothing
            Using stream As New IO.FileStream(inputPath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
                stream.Position = inputPosition
                Dim bytes As New List(Of Byte)
                Dim b As Integer = stream.ReadByte()
                Do While b <> -1
                    If b = 10 Then
                        inputPosition = stream.Position
                        Return Text.Encoding.UTF8.GetString(bytes.ToArray).Trim
                    End If
                    bytes.Add(CByte(b))
                    b = stream.ReadByte()
                Loop
            End Using
            Return Nothing
        End Function

        Private Function Match(ByVal phrase As String) As RecognitionResult
            Dim words() As String = phrase.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For Each g As Grammar In grammars
                Dim heard As New List(Of String)
                If g.Builder IsNot Nothing AndAlso Matches(g.Builder.Parts, 0, words, 0, heard) Then
                    Return New RecognitionResult With {.Text = String.Join(" ", heard), .Confidence = 1, .Grammar = g}
                End If
            Next
            Return Nothing
        End Function

        ' Whether the words from start on are one phrase of each Choices from part on, in turn.
        Private Function Matches(ByVal parts As List(Of Choices), ByVal part As Integer, ByVal words() As String, ByVal start As Integer, ByVal heard As List(Of String)) As Boolean
            If part = parts.Count Then Return start = words.Length
            For Each choice As String In parts(part).Phrases
                Dim length As Integer = choice.Split(" "c).Length
                If start + length <= words.Length AndAlso String.Equals(String.Join(" ", words, start, length), choice, StringComparison.OrdinalIgnoreCase) Then
                    heard.Add(choice)
                    If Matches(parts, part + 1, words, start + length, heard) Then Return True
                    heard.RemoveAt(heard.Count - 1)
                End If
            Next
            Return False
        End Function

        Private Sub SetAudioState(ByVal state As AudioState)
            If _audioState = state Then Exit Sub
            _audioState = state
            RaiseEvent AudioStateChanged(Me, New AudioStateChangedEventArgs With {.AudioState = state})
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            RecognizeAsyncCancel()
        End Sub
    End Class

End Namespace
