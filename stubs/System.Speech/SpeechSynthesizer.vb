' Stand-in for System.Speech.Synthesis.SpeechSynthesizer: Mono has no System.Speech and this
' machine has no speech device. It takes the voice and the rate and speaks nothing aloud.
Namespace System.Speech.Synthesis
    Public Class SpeechSynthesizer
        Implements IDisposable

        Public Property Rate As Integer

        Public Sub SelectVoice(name As String)
        End Sub

        Public Sub Speak(textToSpeak As String)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
