' Stand-in for System.Speech.Synthesis, which Mono lacks: the members the program calls.
' SpeakAsync writes the phrase to standard error and hands it to espeak-ng when that is installed.
Namespace Global.System.Speech.Synthesis

    Public Class SpeechSynthesizer
        Implements IDisposable

        Public Sub SpeakAsync(ByVal textToSpeak As String)
            Console.Error.WriteLine("Speaking: " & textToSpeak)
            Try
                Dim info As New System.Diagnostics.ProcessStartInfo("espeak-ng", """" & textToSpeak.Replace("""", "") & """")
                info.UseShellExecute = False
                info.CreateNoWindow = True
                System.Diagnostics.Process.Start(info)
            Catch ex As Exception
                ' No speech engine on this machine: the text is not spoken.
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
