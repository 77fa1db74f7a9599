''' <summary>
''' A settings panel that lists the installed speech-synthesis voices, stores the chosen voice name
''' and speed, and reads the text in a test box aloud so the user can hear the choice. The speech
''' engine is created in Load, and that same handler fills the voice list and then sets which panels
''' are visible. Most public properties only store a value, which is applied later: the voice name
''' and speed on the next test, and the highlighting options on each SpeakProgress event during
''' reading. When a reading finishes or is stopped, RipristinaPagina clears the highlighting from
''' the test box.
''' </summary>
Public Class ctrlImpostazioni

    ''' <summary>
    ''' WithEvents binds the SpeakCompleted and SpeakProgress handlers below; the field stays
    ''' Nothing until Load runs, so ImpostaVoce and the other members that use it need the control
    ''' to have loaded first.
    ''' </summary>
    Public WithEvents MiaVoceImpostazioni As Microsoft.Speech.Synthesis.SpeechSynthesizer = Nothing
    ''' <summary>
    ''' Starting voice name, used only to choose the first list selection in
    ''' ImpostaStrumentiSintesiVocale; after that it holds whatever text the list selects.
    ''' </summary>
    Private m_NomeVoce As String = "Microsoft Server Speech Text to Speech Voice (it-IT, Lucia)"
    Private m_VelocitaVoce As Int32 = 0
    Private m_ImpostaLetturaSincronizzata As Boolean = False
    Private m_EvidenziaParolaDuranteLaLettura As Boolean = False
    Private m_MantieniEvidenziatoDuranteLettura As Boolean = False
    ''' <summary>
    ''' 0 recolours the word's text, 1 colours its background, 2 underlines it; any other value
    ''' makes SpeakProgress apply no formatting.
    ''' </summary>
    Private m_ModalitaEvidenziare As Int32 = 0
    Private m_ColoreEvidenziaCarattere As Color = Color.Red
    Private m_ColoreEvidenziaSfondo As Color = Color.Yellow
    Private m_UsaSintesiVocale As Boolean = True
    Private m_PermettiDisabilitareSintesi As Boolean = True
    Private Sub ctrlImpostazioni_Load(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        ' The engine must exist before the voice list is built, because that step asks it for
        ' installed voices and the list's selection handler calls SelectVoice on it.
        MiaVoceImpostazioni = New Microsoft.Speech.Synthesis.SpeechSynthesizer()
        ImpostaStrumentiSintesiVocale()
        ImpostaStrumentiLetturaSincronizzata()
        ' Load does not go through the UsaSintesiVocale setter, so the checkbox state is not
        ' updated from the field here.
        PanelImpostazioni.Visible = m_UsaSintesiVocale
    End Sub
    
    Private Sub MiaVoceImpostazioni_SpeakCompleted(ByVal sender As System.Object, _
                                                   ByVal e As Microsoft.Speech.Synthesis.SpeakCompletedEventArgs) _
                                                   Handles MiaVoceImpostazioni.SpeakCompleted
        ' The button states are reset after every reading, the highlighting only when synchronized
        ' reading is enabled.
        PulsanteProvaVoce.Enabled = True
        ButtonInterrompiLettura.Enabled = False
        ' Unlike the Stop button, which always calls RipristinaPagina, this path leaves any
        ' highlighting in place when synchronized reading is off.
        If m_ImpostaLetturaSincronizzata = False Then Exit Sub
        RipristinaPagina()
    End Sub
    Private Sub MiaVoceImpostazioni_SpeakProgress(ByVal sender As System.Object, _
                                                  ByVal e As Microsoft.Speech.Synthesis.SpeakProgressEventArgs) _
                                                  Handles MiaVoceImpostazioni.SpeakProgress
        ' Only the highlight flag is checked here, not the synchronized-reading flag.
        If EvidenziaParolaDuranteLaLettura <> True Then Exit Sub
        Select Case ModalitaEvidenziare
            Case 0
                ' Without the keep option, all earlier text is set back to black so that only the
                ' current word stays coloured; with it, earlier words keep their colour because
                ' nothing resets them.
                If MantieniEvidenziatoDuranteLettura = False Then
                    RichTextBoxProvaLettura.SelectAll()
                    RichTextBoxProvaLettura.SelectionColor = Color.Black
                End If
                RichTextBoxProvaLettura.SelectionStart = e.CharacterPosition
                RichTextBoxProvaLettura.SelectionLength = e.CharacterCount
                RichTextBoxProvaLettura.SelectionColor = Me.ColoreEvidenziaCarattere
            Case 1
                If MantieniEvidenziatoDuranteLettura = False Then
                    RichTextBoxProvaLettura.SelectAll()
                    RichTextBoxProvaLettura.SelectionBackColor = Color.White
                    RichTextBoxProvaLettura.SelectionStart = e.CharacterPosition
                    RichTextBoxProvaLettura.SelectionLength = e.CharacterCount
                Else
                    ' With keep on, the span from the start of the text up to the end of the
                    ' current word is shaded: position 10 with count 5 shades characters 0 to 14,
                    ' so everything read so far stays highlighted.
                    RichTextBoxProvaLettura.SelectionStart = 0
                    RichTextBoxProvaLettura.SelectionLength = e.CharacterPosition + e.CharacterCount
                End If
                RichTextBoxProvaLettura.SelectionBackColor = Me.ColoreEvidenziaSfondo
            Case 2
                If MantieniEvidenziatoDuranteLettura = False Then
                    RichTextBoxProvaLettura.SelectAll()
                    ' A regular-style copy of the box font clears the underline from earlier words
                    ' before the current word is underlined.
                    Dim defaultfont As New Font(RichTextBoxProvaLettura.Font, FontStyle.Regular)
                    RichTextBoxProvaLettura.SelectionFont = defaultfont
                End If
                RichTextBoxProvaLettura.SelectionStart = e.CharacterPosition
                RichTextBoxProvaLettura.SelectionLength = e.CharacterCount
                Dim underlinefont As New Font(RichTextBoxProvaLettura.Font, FontStyle.Underline)
                RichTextBoxProvaLettura.SelectionFont = underlinefont
        End Select
        ' Collapsing the selection leaves the caret at the word's start and keeps the formatting
        ' just applied; otherwise the selected word would show the selection colours in place of
        ' the highlight.
        RichTextBoxProvaLettura.SelectionLength = 0
    End Sub

    Private Sub ImpostaStrumentiLetturaSincronizzata()
        ' With synchronized reading off, both the highlight checkbox and its options panel are
        ' hidden. With it on, the checkbox shows and the panel follows the highlight flag.
        CheckBoxEvidenziaParolaDuranteLettura.Visible = m_ImpostaLetturaSincronizzata
        PanelConfigurazioniEvidenziaDuranteLettura.Visible = m_ImpostaLetturaSincronizzata
        If m_ImpostaLetturaSincronizzata Then
            PanelConfigurazioniEvidenziaDuranteLettura.Visible = EvidenziaParolaDuranteLaLettura
        End If
    End Sub
    Private Sub ImpostaStrumentiSintesiVocale()
        Dim nPosVoceCercato As Int32 = 0
        For Each InstalledVoice As Microsoft.Speech.Synthesis.InstalledVoice In
        MiaVoceImpostazioni.GetInstalledVoices()
            ListBoxVoci.Items.Add(InstalledVoice.VoiceInfo.Name)
            If m_NomeVoce = InstalledVoice.VoiceInfo.Name Then
                ' Stores the zero-based index of the matching entry, which is the item count minus
                ' one right after the Add.
                nPosVoceCercato = ListBoxVoci.Items.Count - 1
            End If
        Next
        ' Setting the index raises SelectedIndexChanged, which selects that voice and overwrites
        ' m_NomeVoce with the list text. If no name matched, index 0 stays and the first listed
        ' voice is used. With duplicate names, the last match wins. With no voice nothing is
        ' selected.
        If ListBoxVoci.Items.Count > 0 Then ListBoxVoci.SelectedIndex = nPosVoceCercato
        Try
            ' If the stored speed is outside the scrollbar's range, the assignment throws and is
            ' ignored, so the bar keeps its previous position.
            HScrollBarVelocitaVoce.Value = m_VelocitaVoce
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListBoxVoci_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                 Handles ListBoxVoci.SelectedIndexChanged
        ' Any reading in progress is cancelled before the voice is switched.
        MiaVoceImpostazioni.SpeakAsyncCancelAll()
        MiaVoceImpostazioni.SelectVoice(ListBoxVoci.Text)
        m_NomeVoce = ListBoxVoci.Text
    End Sub

    Private Sub HScrollBarVelocitaVoce_Scroll(ByVal sender As System.Object, _
                                              ByVal e As System.Windows.Forms.ScrollEventArgs) _
                                              Handles HScrollBarVelocitaVoce.Scroll

        ' Only the field changes; the engine's Rate is set later by ImpostaVoce.
        m_VelocitaVoce = HScrollBarVelocitaVoce.Value

    End Sub

    Private Sub PulsanteProvaVoce_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles PulsanteProvaVoce.Click
        ' The buttons are switched before speaking starts; SpeakCompleted or the Stop button
        ' switches them back.
        PulsanteProvaVoce.Enabled = False
        ButtonInterrompiLettura.Enabled = True
        ' Name and speed are applied only here. Moving the scrollbar just stores the value, so a
        ' new speed is heard on the next test. A voice that is not installed is reported below.
        Try
            Me.ImpostaVoce()
            Parla(RichTextBoxProvaLettura.Text)
        Catch ex As Exception
            MsgBox("Voce non supportata", MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
    Private Sub Parla(ByVal TestoDaRiprodurre As String)
        ' The output goes to the default audio device on every call. SpeakAsync returns at once,
        ' and progress and completion arrive through the event handlers.
        MiaVoceImpostazioni.SetOutputToDefaultAudioDevice()
        MiaVoceImpostazioni.SpeakAsync(TestoDaRiprodurre)
    End Sub
    Private Sub ButtonInterrompiLettura_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles ButtonInterrompiLettura.Click
        MiaVoceImpostazioni.SpeakAsyncCancelAll()
        PulsanteProvaVoce.Enabled = True
        ButtonInterrompiLettura.Enabled = False
        ' The page is restored here whether or not synchronized reading is enabled.
        RipristinaPagina()
    End Sub
    Private Sub RipristinaPagina()
        ' Black text, a white background and a regular font are applied to the whole text, which
        ' undoes each of the three highlight modes in one pass.
        RichTextBoxProvaLettura.SelectAll()
        RichTextBoxProvaLettura.SelectionColor = Color.Black
        RichTextBoxProvaLettura.SelectionBackColor = Color.White
        Dim defaultfont As New Font(RichTextBoxProvaLettura.Font, FontStyle.Regular)
        RichTextBoxProvaLettura.SelectionFont = defaultfont
        RichTextBoxProvaLettura.DeselectAll()
    End Sub

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal value As Boolean)
            m_UsaSintesiVocale = value
            ' Setting Checked raises CheckedChanged, which writes the same value back to the field
            ' and the panel, so the two stay in step.
            CheckBoxUsaSintesiVocale.Checked = m_UsaSintesiVocale
            PanelImpostazioni.Visible = m_UsaSintesiVocale
        End Set
    End Property
    Public Property PermettiDisabilitareSintesi() As Boolean
        Get
            Return m_PermettiDisabilitareSintesi
        End Get
        Set(ByVal value As Boolean)
            m_PermettiDisabilitareSintesi = value
            ' Only the checkbox is hidden; code can still change UsaSintesiVocale through its
            ' property.
            CheckBoxUsaSintesiVocale.Visible = m_PermettiDisabilitareSintesi
        End Set
    End Property
    Public Property ImpostaLetturaSincronizzata() As Boolean
        Get
            Return m_ImpostaLetturaSincronizzata
        End Get
        Set(ByVal value As Boolean)
            m_ImpostaLetturaSincronizzata = value
            ' The visibility of the highlight controls is recomputed at once from the new value.
            ImpostaStrumentiLetturaSincronizzata()
        End Set
    End Property
    Public Property EvidenziaParolaDuranteLaLettura() As Boolean
        Get
            Return m_EvidenziaParolaDuranteLaLettura
        End Get
        Set(ByVal value As Boolean)
            m_EvidenziaParolaDuranteLaLettura = value
            ImpostaStrumentiLetturaSincronizzata()
        End Set
    End Property
    Public Property MantieniEvidenziatoDuranteLettura() As Boolean
        Get
            Return m_MantieniEvidenziatoDuranteLettura
        End Get
        Set(ByVal value As Boolean)
            ' It is read on every SpeakProgress event, so a change made during a reading applies
            ' from the next word on.
            m_MantieniEvidenziatoDuranteLettura = value
        End Set
    End Property
    Public Property ColoreEvidenziaCarattere() As Color
        Get
            Return m_ColoreEvidenziaCarattere
        End Get
        Set(ByVal value As Color)
            ' It is read on every progress event in mode 0, so a new colour affects the words that
            ' follow.
            m_ColoreEvidenziaCarattere = value
        End Set
    End Property
    Public Property ColoreEvidenziaSfondo() As Color
        Get
            Return m_ColoreEvidenziaSfondo
        End Get
        Set(ByVal value As Color)
            m_ColoreEvidenziaSfondo = value
        End Set
    End Property
    Public Property ModalitaEvidenziare() As Int32
        Get
            Return m_ModalitaEvidenziare
        End Get
        Set(ByVal value As Int32)
            m_ModalitaEvidenziare = value
            ' Visibility does not depend on the mode, so this call only refreshes the same panels.
            ImpostaStrumentiLetturaSincronizzata()
        End Set
    End Property
    Public Property NomeVoce() As String
        Get
            Return m_NomeVoce
        End Get
        Set(ByVal value As String)
            ' The list selection is not moved; the new name takes effect when ImpostaVoce next
            ' runs.
            m_NomeVoce = value
        End Set
    End Property
    Public Property VelocitaVoce() As Int32
        Get
            Return m_VelocitaVoce
        End Get
        Set(ByVal value As Int32)
            ' The scrollbar is not moved here; it reads this value only once, in Load.
            m_VelocitaVoce = value
        End Set
    End Property
    ''' <summary>
    ''' Applies the stored name and speed to the engine and fixes its volume at 100; the test button
    ''' calls it before every reading, and outside callers may call it too.
    ''' </summary>
    Public Sub ImpostaVoce()
        MiaVoceImpostazioni.SelectVoice(m_NomeVoce)
        MiaVoceImpostazioni.Rate = m_VelocitaVoce
        MiaVoceImpostazioni.TtsVolume = 100
    End Sub

    Private Sub CheckBoxEvidenziaParolaDuranteLettura_CheckedChanged(ByVal sender As System.Object, _
                                                                     ByVal e As System.EventArgs) _
                                                                     Handles CheckBoxEvidenziaParolaDuranteLettura.CheckedChanged
        ' Going through the property also refreshes panel visibility; the next line then sets the
        ' panel directly to the new flag.
        EvidenziaParolaDuranteLaLettura = CheckBoxEvidenziaParolaDuranteLettura.Checked
        PanelConfigurazioniEvidenziaDuranteLettura.Visible = EvidenziaParolaDuranteLaLettura
    End Sub

    Private Sub CheckBoxMantieniEvidenziatoDuranteLettura_CheckedChanged(ByVal sender As System.Object, _
                                                                         ByVal e As System.EventArgs) _
                                                                         Handles CheckBoxMantieniEvidenziatoDuranteLettura.CheckedChanged
        MantieniEvidenziatoDuranteLettura = CheckBoxMantieniEvidenziatoDuranteLettura.Checked
    End Sub

    Private Sub RadioButtonEvidenzia_CheckedChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles RadioButtonEvidenziaSfondo.CheckedChanged, _
                                                    RadioButtonModificaColoreTesto.CheckedChanged, _
                                                    RadioButtonSottolinea.CheckedChanged
        ' Each switch raises CheckedChanged twice, once for the button being unchecked and once
        ' for the button being checked. Only the checked button's block runs, so both calls
        ' produce the same result. Underlining offers no colour choice, so both colour buttons are
        ' hidden for it.
        If RadioButtonModificaColoreTesto.Checked Then
            ModalitaEvidenziare = 0
            PulsanteColoreEvidenziaParola.Visible = True
            PulsanteColoreEvidenziaSfondo.Visible = False
        End If
        If RadioButtonEvidenziaSfondo.Checked Then
            ModalitaEvidenziare = 1
            PulsanteColoreEvidenziaParola.Visible = False
            PulsanteColoreEvidenziaSfondo.Visible = True
        End If
        If RadioButtonSottolinea.Checked Then
            ModalitaEvidenziare = 2
            PulsanteColoreEvidenziaParola.Visible = False
            PulsanteColoreEvidenziaSfondo.Visible = False
        End If
    End Sub

    Private Sub PulsanteColoreEvidenziaParola_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles PulsanteColoreEvidenziaParola.Click
        Dim Dialogo As New ColorDialog()
        ' The dialog opens on the current colour and offers only the basic palette; if it is
        ' cancelled, nothing changes.
        Dialogo.AllowFullOpen = False
        Dialogo.ShowHelp = True
        Dialogo.Color = ColoreEvidenziaCarattere
        If Dialogo.ShowDialog() = DialogResult.OK Then
            ColoreEvidenziaCarattere = Dialogo.Color
            ' The radio button's text shows the chosen colour as a preview.
            RadioButtonModificaColoreTesto.ForeColor = Dialogo.Color
        End If
    End Sub

    Private Sub PulsanteColoreEvidenziaSfondo_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles PulsanteColoreEvidenziaSfondo.Click
        Dim Dialogo As New ColorDialog()
        Dialogo.AllowFullOpen = False
        Dialogo.ShowHelp = True
        Dialogo.Color = ColoreEvidenziaSfondo
        If Dialogo.ShowDialog() = DialogResult.OK Then
            ColoreEvidenziaSfondo = Dialogo.Color
            ' The radio button's background previews the chosen colour.
            RadioButtonEvidenziaSfondo.BackColor = Dialogo.Color
        End If
    End Sub

    Private Sub CheckBoxUsaSintesiVocale_CheckedChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) _
                                                        Handles CheckBoxUsaSintesiVocale.CheckedChanged
        ' The field is written directly rather than through the property, so Checked is not set
        ' again from inside its own change event.
        m_UsaSintesiVocale = CheckBoxUsaSintesiVocale.Checked
        PanelImpostazioni.Visible = m_UsaSintesiVocale
    End Sub
End Class
