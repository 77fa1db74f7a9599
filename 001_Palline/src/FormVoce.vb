''' <summary>
''' Reads texts aloud; the form is never shown.
''' </summary>
Public Class FormVoce
    Inherits Form

    Private ReadOnly Voce As New Microsoft.Speech.Synthesis.SpeechSynthesizer()

    Public Sub Parla(ByVal Testo As String)
        Voce.SetOutputToDefaultAudioDevice()
        Voce.SpeakAsync(Testo)
    End Sub

    Public Sub InterrompiLettura()
        Voce.SpeakAsyncCancelAll()
    End Sub

End Class
