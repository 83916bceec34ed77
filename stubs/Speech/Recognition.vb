' Stand-in for System.Speech.Recognition, which Mono lacks: the members Speak calls.
' (Skeleton: compiles; the working engine comes with the voice commands issue.)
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
        Public ReadOnly Property AudioState As AudioState = AudioState.Stopped

        Public Sub LoadGrammar(ByVal grammar As Grammar)
        End Sub
        Public Sub SetInputToDefaultAudioDevice()
        End Sub
        Public Sub RecognizeAsync()
        End Sub
        Public Sub RecognizeAsyncCancel()
        End Sub
        Public Sub RecognizeAsyncStop()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
