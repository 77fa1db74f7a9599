Imports libSvMsp
Imports Microsoft.Speech.Synthesis
Imports Xunit

''' <summary>
''' xUnit makes a new instance for each test, so each test gets a fresh form and settings control
''' and Dispose after it. Synchronized reading and speed are set before the form is shown.
''' </summary>
Public Class CtrlImpostazioniTest
    Implements IDisposable

    Private ReadOnly Finestra As New Form
    Private ReadOnly Impostazioni As New ctrlImpostazioni
    Private ReadOnly Pagina As RichTextBox
    Private ReadOnly Parole As New List(Of SpeakProgressEventArgs)
    ' For each word, as the control left the page: the word's look and the first word's look.
    Private ReadOnly Aspetti As New List(Of Object())
    ''' <summary>
    ''' Sets which look Formato reads: 0 is the text colour, 1 the back colour, and any other value
    ''' underline. The progress handler reads it at every word, so it must be set before Mostra.
    ''' </summary>
    Private Modo As Integer = 0
    Private Completata As Boolean

    Public Sub New()
        Impostazioni.ImpostaLetturaSincronizzata = True
        Impostazioni.VelocitaVoce = 10
        Finestra.Controls.Add(Impostazioni)
        Pagina = Trova(Of RichTextBox)(Impostazioni, "RichTextBoxProvaLettura")
    End Sub

    ''' <summary>
    ''' Shows the form and runs its messages before hooking the voice events, then puts the four
    ''' sample words on the page.
    ''' </summary>
    Private Sub Mostra()
        Finestra.Show()
        Application.DoEvents()
        AddHandler Impostazioni.MiaVoceImpostazioni.SpeakProgress,
            Sub(S, E)
                Parole.Add(E)
                ' The looks are read inside the handler, while the word is marked. It reads the
                ' spoken word at CharacterPosition, and the first word at 0 for comparison.
                Aspetti.Add({Formato(E.CharacterPosition, Modo), Formato(0, Modo)})
            End Sub
        AddHandler Impostazioni.MiaVoceImpostazioni.SpeakCompleted, Sub(S, E) Completata = True
        Pagina.Text = "Uno due tre quattro"
    End Sub

    ''' <summary>
    ''' Selects one character at Inizio, which moves the page's selection, and reads the look chosen
    ''' by Modo.
    ''' </summary>
    Private Function Formato(ByVal Inizio As Integer, ByVal Modo As Integer) As Object
        Pagina.Select(Inizio, 1)
        Select Case Modo
            Case 0 : Return Pagina.SelectionColor
            Case 1 : Return Pagina.SelectionBackColor
            Case Else : Return Pagina.SelectionFont.Underline
        End Select
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The ?. skips the cancel when the control holds no voice.
        Impostazioni.MiaVoceImpostazioni?.SpeakAsyncCancelAll()
        Finestra.Dispose()
    End Sub

    <Fact>
    Sub AllAvvioElencaLeVociEScegliendoQuellaDaImpostare()
        ' A name set before showing, if it is in the list, is selected there and kept in NomeVoce.
        Impostazioni.NomeVoce = "italian-mbrola-2"
        Mostra()
        Dim Voci = Trova(Of ListBox)(Impostazioni, "ListBoxVoci")
        Assert.Contains("Italian", Voci.Items.Cast(Of String))
        Assert.Equal("italian-mbrola-2", Voci.Text)
        Assert.Equal("italian-mbrola-2", Impostazioni.NomeVoce)
    End Sub

    <Fact>
    Sub VoceNonTrovataScegliendoLaPrima()
        ' With no name set, the list's first voice is selected and becomes NomeVoce.
        Mostra()
        Assert.Equal(0, Trova(Of ListBox)(Impostazioni, "ListBoxVoci").SelectedIndex)
        Assert.Equal("Italian", Impostazioni.NomeVoce)
    End Sub

    <Fact>
    Sub SenzaVociIlControlloSiCaricaEProvaAvvisa()
        ' espeak-ng with no voice data lists no voice.
        Environment.SetEnvironmentVariable("ESPEAK_DATA_PATH", IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "senza-voci")).FullName)
        ' Finally clears the variable even when an assert fails, so later tests list the voices
        ' again.
        Try
            Mostra()
            Assert.Empty(Trova(Of ListBox)(Impostazioni, "ListBoxVoci").Items)
            ' The speed given in the constructor still reaches its scroll bar without voices.
            Assert.Equal(10, Trova(Of HScrollBar)(Impostazioni, "HScrollBarVelocitaVoce").Value)
            Dim Avviso As String = Nothing
            ' The warning window opens inside PerformClick, and its message loop runs the timer.
            ' The timer closes every form but the test's own and keeps its title, so the click can
            ' return.
            Using Chiudi As New Timer With {.Interval = 100}
                AddHandler Chiudi.Tick, Sub()
                                            For Each Aperta As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F IsNot Finestra).ToList()
                                                Avviso = Aperta.Text : Aperta.Close()
                                            Next
                                        End Sub
                Chiudi.Start()
                Trova(Of Button)(Impostazioni, "PulsanteProvaVoce").PerformClick()
            End Using
            Assert.Equal("Errore", Avviso)
        Finally
            Environment.SetEnvironmentVariable("ESPEAK_DATA_PATH", Nothing)
        End Try
    End Sub

    <Fact>
    Sub SenzaLetturaSincronizzataLaProvaFinitaRiabilitaIlPulsante()
        Impostazioni.ImpostaLetturaSincronizzata = False
        Mostra()
        Dim Prova = Trova(Of Button)(Impostazioni, "PulsanteProvaVoce")
        Prova.PerformClick()
        Attendi(Function() Completata)
        ' Lets pending updates run after the wait, before the buttons are checked.
        Application.DoEvents()
        Assert.True(Prova.Enabled) : Assert.False(Trova(Of Button)(Impostazioni, "ButtonInterrompiLettura").Enabled)
    End Sub

    <Theory>
    <InlineData("RadioButtonModificaColoreTesto", 0)>
    <InlineData("RadioButtonEvidenziaSfondo", 1)>
    <InlineData("RadioButtonSottolinea", 2)>
    Sub ProvaLetturaEvidenziaUnaParolaAllaVoltaPoiRipristina(ByVal Scelta As String, ByVal ModoScelto As Integer)
        Modo = ModoScelto
        Mostra()
        Trova(Of CheckBox)(Impostazioni, "CheckBoxEvidenziaParolaDuranteLettura").Checked = True
        Trova(Of RadioButton)(Impostazioni, Scelta).PerformClick()
        ' These are the expected looks by Modo. Plain is black text, white back and no underline;
        ' highlighted is the control's character colour, its back colour, or underline on.
        Dim Normale As Object = {Color.Black, Color.White, False}(Modo)
        Dim Evidenziata As Object = {Impostazioni.ColoreEvidenziaCarattere, Impostazioni.ColoreEvidenziaSfondo, True}(Modo)
        Dim Prova = Trova(Of Button)(Impostazioni, "PulsanteProvaVoce"), Interrompi = Trova(Of Button)(Impostazioni, "ButtonInterrompiLettura")
        Prova.PerformClick()
        ' While reading, the test button is off and the stop button on; after completion it is the
        ' other way round.
        Assert.False(Prova.Enabled) : Assert.True(Interrompi.Enabled)
        Attendi(Function() Completata)
        ' In 'Uno due tre quattro' the words start at 0, 4, 8 and 12 and are 3, 3, 3 and 7
        ' characters long.
        Assert.Equal({0, 4, 8, 12}, Parole.Select(Function(P) P.CharacterPosition).ToArray())
        Assert.Equal({3, 3, 3, 7}, Parole.Select(Function(P) P.CharacterCount).ToArray())
        Assert.All(Aspetti, Sub(A) Assert.Equal(Evidenziata, A(0)))
        ' Mono's RichTextBox keeps a background once set, whatever is set over it.
        If Modo <> 1 Then
            ' While the second word is spoken the first is plain again, so only one word is marked
            ' at a time. After reading, positions 0 and 14 (inside 'quattro') are plain.
            Assert.Equal(Normale, Aspetti(1)(1))
            Assert.Equal(Normale, Formato(0, Modo)) : Assert.Equal(Normale, Formato(14, Modo))
        End If
        Assert.True(Prova.Enabled) : Assert.False(Interrompi.Enabled)
    End Sub

    <Fact>
    Sub MantieniEvidenziatoLasciaSegnateLeParolePrecedenti()
        Mostra()
        Trova(Of CheckBox)(Impostazioni, "CheckBoxEvidenziaParolaDuranteLettura").Checked = True
        Trova(Of CheckBox)(Impostazioni, "CheckBoxMantieniEvidenziatoDuranteLettura").Checked = True
        Trova(Of RadioButton)(Impostazioni, "RadioButtonModificaColoreTesto").PerformClick()
        Trova(Of Button)(Impostazioni, "PulsanteProvaVoce").PerformClick()
        Attendi(Function() Completata)
        ' With keep-highlight on, the first word still has the highlight colour at each later
        ' word.
        Assert.All(Aspetti, Sub(A) Assert.Equal(Impostazioni.ColoreEvidenziaCarattere, A(1)))
    End Sub

    <Fact>
    Sub InterrompiLetturaFermaLeParole()
        Mostra()
        ' With twelve words, stopping after the first leaves fewer than twelve read.
        Pagina.Text = "Uno due tre quattro cinque sei sette otto nove dieci undici dodici"
        Trova(Of Button)(Impostazioni, "PulsanteProvaVoce").PerformClick()
        ' Waiting for at least one word makes sure reading has begun before it is stopped.
        Attendi(Function() Parole.Count >= 1)
        Dim Interrompi = Trova(Of Button)(Impostazioni, "ButtonInterrompiLettura")
        Interrompi.PerformClick()
        Attendi(Function() Completata)
        Dim Lette As Integer = Parole.Count
        ' Another 600 ms with messages running shows that no word event comes after completion.
        Threading.Thread.Sleep(600) : Application.DoEvents()
        Assert.Equal(Lette, Parole.Count)
        Assert.True(Lette < 12)
        Assert.True(Trova(Of Button)(Impostazioni, "PulsanteProvaVoce").Enabled) : Assert.False(Interrompi.Enabled)
    End Sub

    <Fact>
    Sub UtilizzaSintesiVocaleMostraENascondeLeImpostazioni()
        Mostra()
        Dim Usa = Trova(Of CheckBox)(Impostazioni, "CheckBoxUsaSintesiVocale"), Pannello = Trova(Of Panel)(Impostazioni, "PanelImpostazioni")
        ' The box shows or hides the settings panel and sets UsaSintesiVocale. When disabling is
        ' not allowed, the box itself is hidden.
        Usa.Checked = True
        Assert.True(Pannello.Visible) : Assert.True(Impostazioni.UsaSintesiVocale)
        Usa.Checked = False
        Assert.False(Pannello.Visible) : Assert.False(Impostazioni.UsaSintesiVocale)
        Impostazioni.PermettiDisabilitareSintesi = False
        Assert.False(Usa.Visible)
    End Sub

End Class
