' Replacement for Microsoft.Speech.Synthesis (Windows only, served by no registry): only the members
' that ctrlImpostazioni and FormVoce call. The speech itself is handed on to Debian's espeak-ng.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Microsoft.Speech.Synthesis

    Public Class VoiceInfo
        Private ReadOnly m_Name As String
        Friend Sub New(ByVal Name As String)
            m_Name = Name
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property
    End Class

    Public Class InstalledVoice
        Private ReadOnly m_VoiceInfo As VoiceInfo
        Friend Sub New(ByVal Info As VoiceInfo)
            m_VoiceInfo = Info
        End Sub
        Public ReadOnly Property VoiceInfo As VoiceInfo
            Get
                Return m_VoiceInfo
            End Get
        End Property
    End Class

    Public Class SpeakProgressEventArgs
        Inherits EventArgs
        Private ReadOnly m_CharacterPosition As Integer
        Private ReadOnly m_CharacterCount As Integer
        Friend Sub New(ByVal Posizione As Integer, ByVal Lunghezza As Integer)
            m_CharacterPosition = Posizione
            m_CharacterCount = Lunghezza
        End Sub
        Public ReadOnly Property CharacterPosition As Integer
            Get
                Return m_CharacterPosition
            End Get
        End Property
        Public ReadOnly Property CharacterCount As Integer
            Get
                Return m_CharacterCount
            End Get
        End Property
    End Class

    Public Class SpeakCompletedEventArgs
        Inherits AsyncCompletedEventArgs
        Friend Sub New(ByVal Annullato As Boolean)
            MyBase.New(Nothing, Annullato, Nothing)
        End Sub
    End Class

    Public Class SpeechSynthesizer

        Public Event SpeakProgress As EventHandler(Of SpeakProgressEventArgs)
        Public Event SpeakCompleted As EventHandler(Of SpeakCompletedEventArgs)

        Private m_Voce As String = "it"
        ' One reading at a time; a SpeakAsync made during another waits for it.
        Private ReadOnly m_Coda As New Object
        ' Each reading holds the Annullo it was started with; SpeakAsyncCancelAll sets it.
        Private m_Annullo As New ManualResetEvent(False)
        Private m_Processo As Process

        ''' <summary>
        ''' The voices that `espeak-ng --voices=it` lists, by the VoiceName column.
        ''' </summary>
        Public Function GetInstalledVoices() As ReadOnlyCollection(Of InstalledVoice)
            Dim Voci As New List(Of InstalledVoice)
            Dim Info As New ProcessStartInfo("espeak-ng", "--voices=it") With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using Elenco As Process = Process.Start(Info)
                Dim Righe() As String = Elenco.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Elenco.WaitForExit()
                For Each Riga As String In Righe.Skip(1)
                    Dim Colonne() As String = Riga.Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    If Colonne.Length >= 4 Then Voci.Add(New InstalledVoice(New VoiceInfo(Colonne(3))))
                Next
            End Using
            Return Voci.AsReadOnly()
        End Function

        Public Sub SelectVoice(ByVal name As String)
            If Not GetInstalledVoices().Any(Function(V) V.VoiceInfo.Name = name) Then
                Throw New ArgumentException("Voce non installata: " & name, NameOf(name))
            End If
            m_Voce = name
        End Sub

        ''' <summary>
        ''' -10 (a third of the normal speed) to 10 (three times it).
        ''' </summary>
        Public Property Rate As Integer = 0

        Public Property TtsVolume As Integer = 100

        ''' <summary>
        ''' espeak-ng always speaks on the default audio device, so there is nothing to change.
        ''' </summary>
        Public Sub SetOutputToDefaultAudioDevice()
        End Sub

        ''' <summary>
        ''' espeak-ng's words per minute: 175 at Rate 0.
        ''' </summary>
        Private ReadOnly Property ParoleAlMinuto As Integer
            Get
                Return CInt(Math.Max(80, Math.Min(450, 175 * 3 ^ (Rate / 10))))
            End Get
        End Property

        ''' <summary>
        ''' Returns at once. espeak-ng reads the text while SpeakProgress marks each word in turn,
        ''' paced at the speaking speed; SpeakCompleted follows. The events are raised on the
        ''' SynchronizationContext of the caller.
        ''' </summary>
        Public Sub SpeakAsync(ByVal textToSpeak As String)
            Dim Contesto As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            Dim Annullo As ManualResetEvent = m_Annullo
            Dim Voce As String = m_Voce, Velocita As Integer = ParoleAlMinuto, Volume As Integer = TtsVolume
            Dim Lettore As New Thread(
                Sub()
                    SyncLock m_Coda
                        If Not Annullo.WaitOne(0) Then Leggi(textToSpeak, Voce, Velocita, Volume, Contesto, Annullo)
                        Contesto.Post(Sub(S) RaiseEvent SpeakCompleted(Me, New SpeakCompletedEventArgs(Annullo.WaitOne(0))), Nothing)
                    End SyncLock
                End Sub)
            Lettore.IsBackground = True
            Lettore.Start()
        End Sub

        Private Sub Leggi(ByVal Testo As String, ByVal Voce As String, ByVal Velocita As Integer, ByVal Volume As Integer,
                          ByVal Contesto As SynchronizationContext, ByVal Annullo As ManualResetEvent)
            Dim Info As New ProcessStartInfo("espeak-ng", String.Format("-v ""{0}"" -s {1} -a {2} --stdin", Voce, Velocita, Volume)) With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True}
            Try
                m_Processo = Process.Start(Info)
                m_Processo.BeginErrorReadLine()
                m_Processo.StandardInput.Write(Testo)
                m_Processo.StandardInput.Close()
            Catch ex As Exception
                ' Without espeak-ng the words are still marked in time.
            End Try
            Dim Pausa As Integer = 60000 \ Velocita
            For Each Parola As Match In Regex.Matches(Testo, "\w+")
                Dim Posizione As Integer = Parola.Index, Lunghezza As Integer = Parola.Length
                Contesto.Post(Sub(S)
                                  If Not Annullo.WaitOne(0) Then RaiseEvent SpeakProgress(Me, New SpeakProgressEventArgs(Posizione, Lunghezza))
                              End Sub, Nothing)
                If Annullo.WaitOne(Pausa) Then Exit For
            Next
            If Annullo.WaitOne(0) Then Ferma()
        End Sub

        Private Sub Ferma()
            Try
                If m_Processo IsNot Nothing AndAlso Not m_Processo.HasExited Then m_Processo.Kill()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Stops espeak-ng and the words of every reading started so far; each of them ends with
        ''' SpeakCompleted.
        ''' </summary>
        Public Sub SpeakAsyncCancelAll()
            m_Annullo.Set()
            Ferma()
            m_Annullo = New ManualResetEvent(False)
        End Sub

    End Class

End Namespace
