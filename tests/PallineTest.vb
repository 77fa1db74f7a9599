Imports System.Reflection
Imports System.Text.RegularExpressions
Imports LibIvana
Imports Palline
Imports Xunit

''' <summary>
''' The program as the user drives it: FormMenu, then FormEs01, with the forms' default instances
''' that the program itself uses.
''' </summary>
Public Class PallineTest
    Implements IDisposable

    ''' <summary>
    ''' Taken from My.Forms so that the tests and the program hold the same menu object; Dispose
    ''' only hides it, so the default instance stays alive for the next test.
    ''' </summary>
    Private ReadOnly Menu As FormMenu = Predefinito(Of FormMenu)()
    ''' <summary>
    ''' Set by Scegli only after the menu button is clicked, because the exercise form instance is
    ''' the one that click brings up; the panel, score and prompt helpers all read it.
    ''' </summary>
    Private Es As FormEs01

    ''' <summary>
    ''' My.Forms' instance of the form, as FormMenu and FormEs01 reach each other.
    ''' </summary>
    Private Shared Function Predefinito(Of T As Form)() As T
        ' The project's My module is reached by its full type name in the program's assembly, and
        ' its Forms property is non-public and shared, so reflection is needed.
        Dim Progetto As Type = GetType(FormMenu).Assembly.GetType("Palline.My.MyProject")
        Dim Moduli As Object = Progetto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' Forms has one property per form, named after the form's class, so GetType(T).Name
        ' selects it; VB's My.Forms getter builds a new instance when the previous one has been
        ' disposed.
        Return CType(Moduli.GetType().GetProperty(GetType(T).Name).GetValue(Moduli), T)
    End Function

    ''' <summary>
    ''' Raises a control's protected OnXxx, as a key or the mouse would.
    ''' </summary>
    Private Shared Sub Evento(ByVal Controllo As Control, ByVal Nome As String, ByVal Argomenti As EventArgs)
        ' The method is looked up on Control by name as a non-public instance method, so Nome must
        ' be an OnXxx method that takes a single EventArgs argument; invoking it on the control
        ' runs that control's overrides and handlers as real input would.
        GetType(Control).GetMethod(Nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Controllo, {Argomenti})
    End Sub

    ''' <summary>
    ''' Opens the menu, clicks the button for exercise type Tipo, then picks up the exercise form
    ''' and waits until a problem is showing.
    ''' </summary>
    Private Sub Scegli(ByVal Tipo As Integer)
        Menu.Show()
        Trova(Of Button)(Menu, "ButtonTipo" & Tipo).PerformClick()
        Es = Predefinito(Of FormEs01)()
        ' Either panel being visible means a problem is on screen; the theory below expects type 2
        ' to use the two buttons and type 3 the number box.
        Attendi(Function() Pannello("PanelDuePulsanti").Visible Or Pannello("PanelNumero").Visible)
    End Sub

    Private Function Pannello(ByVal Nome As String) As Panel
        Return Trova(Of Panel)(Es, Nome)
    End Function

    Private Function Punteggio() As ctrlEsattiErratiVerticale
        Return Trova(Of ctrlEsattiErratiVerticale)(Es, "CtrlEsattiErratiVerticale1")
    End Function

    Private Function Consegna() As String
        Return Trova(Of Label)(Es, "LabelConsegna").Text
    End Function

    Private Function Voce(ByVal Nome As String) As ToolStripItem
        Return CType(Es.MainMenu1.Items("EserciziCompletatiToolStripMenuItem"), ToolStripMenuItem).DropDownItems(Nome)
    End Function

    ''' <summary>
    ''' Types Numero and confirms it with Enter or with the confirm button.
    ''' </summary>
    Private Sub Scrivi(ByVal Numero As String, ByVal ConPulsante As Boolean)
        ' The text is set directly, so KeyPress filtering is bypassed; this is how blank or empty
        ' input reaches the confirm paths.
        Trova(Of TextBox)(Es, "TextBoxNumero").Text = Numero
        If ConPulsante Then
            ' The confirm button is driven through mouse-up, a left click at (5,5), rather than
            ' through PerformClick.
            Evento(Trova(Of Button)(Es, "PulsanteConfermaNumero"), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Else
            Evento(Trova(Of TextBox)(Es, "TextBoxNumero"), "OnKeyUp", New KeyEventArgs(Keys.Enter))
        End If
    End Sub

    ''' <summary>
    ''' Answers the problem on screen by trying each answer in turn; returns the right one.
    ''' </summary>
    Private Function Risolvi(Optional ByVal ConPulsante As Boolean = False) As String
        ' Baseline of right answers; an attempt is right exactly when this count grows.
        Dim Esatti As Integer = Punteggio().QuantiEsatti
        If Pannello("PanelDuePulsanti").Visible Then
            ' Button1 is tried first, so Button2 is clicked only when Button1 was wrong.
            For Each Nome As String In {"Button1", "Button2"}
                Trova(Of Button)(Es, Nome).PerformClick()
                If Punteggio().QuantiEsatti > Esatti Then Return Trova(Of Button)(Es, Nome).Text
            Next
        Else
            ' Tries 0 upward, so every number below the answer is entered as a wrong attempt
            ' first; for an answer of 3, the attempts 0, 1 and 2 are wrong and 3 is right. Answers
            ' above 10 are never reached.
            For Numero As Integer = 0 To 10
                Scrivi(Numero.ToString, ConPulsante)
                If Punteggio().QuantiEsatti > Esatti Then Return Numero.ToString
            Next
        End If
        ' No attempt raised the count.
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copied with ToArray because closing forms changes OpenForms while the loop runs.
        For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Finestra Is Menu Then Menu.Hide() Else Finestra.Close()
        Next
        ' Lets pending close and hide messages run before the next test starts.
        Application.DoEvents()
    End Sub

    <Theory>
    <InlineData(2, "PanelDuePulsanti")>
    <InlineData(3, "PanelNumero")>
    Sub IlMenuApreGliEserciziDelTipoScelto(ByVal Tipo As Integer, ByVal PannelloAtteso As String)
        Scegli(Tipo)
        Assert.True(Es.Visible) : Assert.False(Menu.Visible)
        ' Ten problems in a row must each show the expected panel and accept some answer before
        ' Avanti moves on.
        For Volta As Integer = 1 To 10
            Assert.True(Pannello(PannelloAtteso).Visible)
            Assert.NotNull(Risolvi())
            Trova(Of Button)(Es, "PulsanteAvanti").PerformClick()
        Next
    End Sub

    <Fact>
    Sub DuePulsantiRispostaErrataPoiEsattaEAvanti()
        Scegli(2)
        Dim Avanti = Trova(Of Button)(Es, "PulsanteAvanti")
        ' Moves on until Button1 is wrong on its first try; then a wrong answer must keep the
        ' prompt and the panel, Avanti must do nothing, and the right answer must be appended to
        ' the prompt and hide the panel.
        Do
            Dim Testo As String = Consegna()
            Trova(Of Button)(Es, "Button1").PerformClick()
            If Punteggio().QuantiErrati = 1 Then
                Assert.Equal(Testo, Consegna())
                Assert.True(Pannello("PanelDuePulsanti").Visible)
                Avanti.PerformClick()
                Assert.Equal(Testo, Consegna())
                Trova(Of Button)(Es, "Button2").PerformClick()
                Assert.Equal(Testo & Trova(Of Button)(Es, "Button2").Text, Consegna())
                Assert.False(Pannello("PanelDuePulsanti").Visible)
                Exit Do
            End If
            Avanti.PerformClick()
        Loop
        ' Avanti is enabled once the answer is right; after it moves on, it is disabled again
        ' until the new problem is answered.
        Assert.True(Avanti.Enabled)
        Avanti.PerformClick()
        Assert.False(Avanti.Enabled)
        Assert.True(Pannello("PanelDuePulsanti").Visible)
    End Sub

    <Fact>
    Sub NumeroConInvioEConPulsanteSoloCifreEVuotoIgnorato()
        Scegli(3)
        Dim Casella = Trova(Of TextBox)(Es, "TextBoxNumero")
        ' A Handled flag left at True means the box rejected the key: the letter is rejected and
        ' the digit passes.
        Dim Lettera As New KeyPressEventArgs("a"c), Cifra As New KeyPressEventArgs("7"c)
        Evento(Casella, "OnKeyPress", Lettera) : Evento(Casella, "OnKeyPress", Cifra)
        Assert.True(Lettera.Handled) : Assert.False(Cifra.Handled)
        ' Blank and empty input, by Enter and by the button, must count as neither right nor
        ' wrong.
        Scrivi("  ", False) : Scrivi("", True)
        Assert.Equal(0, Punteggio().QuantiEsatti + Punteggio().QuantiErrati)
        Dim Testo As String = Consegna()
        Dim Risposta As String = Risolvi(ConPulsante:=False)
        Assert.Equal(Testo & Risposta, Consegna())
        Trova(Of Button)(Es, "PulsanteAvanti").PerformClick()
        Testo = Consegna()
        Risposta = Risolvi(ConPulsante:=True)
        Assert.Equal(Testo & Risposta, Consegna())
        ' One right answer by each confirm path.
        Assert.Equal(2, Punteggio().QuantiEsatti)
    End Sub

    <Fact>
    Sub FoglioOpenOfficeConRisposteErroriETempiPoiAzzera()
        Scegli(3)
        Dim Testo1 As String = Consegna()
        ' Tempo as if 75 seconds had gone by.
        GetType(FormEs01).GetField("Tempo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Es, 75)
        Dim Risposta1 As String = Risolvi()
        Trova(Of Button)(Es, "PulsanteAvanti").PerformClick()
        Dim Testo2 As String = Consegna()
        Dim Risposta2 As String = Risolvi()
        Dim Esatti As Integer = Punteggio().QuantiEsatti, Errati As Integer = Punteggio().QuantiErrati
        ' Each answer equals the number of wrong tries Risolvi made before it, so the error count
        ' is their sum.
        Assert.Equal(CInt(Risposta1) + CInt(Risposta2), Errati)

        Voce("ApriFoglioOpenOfficeToolStripMenuItem").PerformClick()
        ' The expected sheet: date, title, score and a blank line, then for each problem its text
        ' and answer with a trailing space, an Errori line only when there were errors, its time
        ' and two blank lines.
        Dim Righe As New List(Of String) From {Format(Date.Today, "dd/MM/yyyy"), "Pari e dispari", "Esatti: " & Esatti & "    Errati: " & Errati,
            "", Testo1 & Risposta1 & " "}
        ' Risolvi tried every number below the answer, and each is listed with its spaces.
        If Risposta1 <> "0" Then Righe.Add("Errori:  " & String.Join("", Enumerable.Range(0, CInt(Risposta1)).Select(Function(N) N & "   ")))
        ' 75 seconds read as minutes and seconds: 75 \ 60 = 1 and 75 Mod 60 = 15.
        Righe.AddRange({"Tempo:  1'15""", "", "", Testo2 & Risposta2 & " "})
        If Risposta2 <> "0" Then Righe.Add("Errori:  " & String.Join("", Enumerable.Range(0, CInt(Risposta2)).Select(Function(N) N & "   ")))
        Righe.AddRange({"Tempo:  0'0""", "", ""})
        Assert.Equal(Righe.ToArray(), ClsOO_TestoTest.PaginaAperta().Lines)

        ' After resetting, the sheet keeps the problem lines; only the score line, Righe(2),
        ' changes.
        Es.mnuAzzera.PerformClick()
        Assert.Equal(0, Punteggio().QuantiEsatti + Punteggio().QuantiErrati)
        Voce("ApriFoglioOpenOfficeToolStripMenuItem").PerformClick()
        Righe(2) = "Esatti: 0    Errati: 0"
        Assert.Equal(Righe.ToArray(), ClsOO_TestoTest.PaginaAperta().Lines)
    End Sub

    ''' <summary>
    ''' The answer that the text of the problem asks for, by one rule for each kind of problem that
    ''' a regular expression recognises; Nothing for other problems.
    ''' </summary>
    Private Shared Function RispostaDalTesto(ByVal Testo As String) As String
        ' Maps the lower-case number words for 0 to 20 to their values; a word outside that range
        ' makes the lookup throw.
        Dim Numeri = Enumerable.Range(0, 21).ToDictionary(Function(N) LibreriaMatematica.ConvertiDaCifreInLettere.NumeroInLettere(N, LibreriaMatematica.ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.Minuscolo))
        ' Group 1 is Terry's count, group 2 Terry's colour, group 3 Tobia's count, and group 5
        ' whose balls are asked about, by name or by colour.
        Dim Confronto = Regex.Match(Testo, "^Terry ha (\w+) palline (\w+)\. Tobia ha (\w+) palline \w+\. Le palline (di )?(\w+) sono di più o di meno\?")
        If Confronto.Success Then
            ' The question is about Terry's balls when group 5 is Terry's name or his colour.
            Dim DiTerry As Boolean = Confronto.Groups(5).Value = "Terry" Or Confronto.Groups(5).Value = Confronto.Groups(2).Value
            Dim Differenza As Integer = Numeri(Confronto.Groups(1).Value) - Numeri(Confronto.Groups(3).Value)
            ' With Terry 5 and Tobia 3 and the question about Tobia, DiTerry is False and
            ' Differenza > 0 is True, so they differ and the answer is "DI MENO". Equal counts
            ' give Differenza 0, which counts as not greater.
            Return If(DiTerry = (Differenza > 0), "DI PIÙ", "DI MENO")
        End If
        Dim Insieme = Regex.Match(Testo, "^Terry ha (\w+) palline \w+\. Tobia ha (\w+) palline \w+\. Le mettono insieme\. Quante sono le palline\?")
        If Insieme.Success Then Return (Numeri(Insieme.Groups(1).Value) + Numeri(Insieme.Groups(2).Value)).ToString
        Dim Regalo = Regex.Match(Testo, "Lucilla ha (\w+) palline \w+\. Terry ha \w+ palline \w+\. Terry e Tobia regalano una pallina ciascuno a Lucilla\. Quante palline ha ora Lucilla\?")
        ' Lucilla gets one ball from each of two children, so her count plus 2.
        If Regalo.Success Then Return (Numeri(Regalo.Groups(1).Value) + 2).ToString
        Return Nothing
    End Function

    <Fact>
    Sub OgniProblemaAccettaLaRispostaCheIlTestoChiede()
        Dim Regole As New HashSet(Of String)
        ' Up to 20 rounds of 100 type 4 problems, stopping once all three rules have matched; each
        ' round ends with Esci back to the menu so Scegli can open the exercise again.
        For Giro As Integer = 1 To 20
            Scegli(4)
            For Problema As Integer = 1 To 100
                Dim Testo As String = Consegna()
                Dim Attesa As String = RispostaDalTesto(Testo)
                Dim Risposta As String = Risolvi()
                Assert.NotNull(Risposta)
                ' The rule is identified by the answer's "DI" prefix, or by "regalano" in the
                ' text.
                If Attesa IsNot Nothing Then Assert.Equal(Attesa, Risposta) : Regole.Add(If(Risposta.StartsWith("DI"), "confronto", If(Testo.Contains("regalano"), "regalo", "insieme")))
                Trova(Of Button)(Es, "PulsanteAvanti").PerformClick()
            Next
            If Regole.Count = 3 Then Exit For
            Es.MainMenu1.Items("mnuEsci").PerformClick()
        Next
        Assert.Equal(3, Regole.Count)
    End Sub

    ''' <summary>
    ''' Answers the next Save As dialog with NomeFile, or cancels it when NomeFile is "".
    ''' </summary>
    Private Shared Sub RispondiAlDialogo(ByVal NomeFile As String)
        ' Clicking the menu item shows the dialog modally and blocks the test, so a timer ticking
        ' through the dialog's own message loop polls for it every 200 ms.
        Dim Orologio As New Timer With {.Interval = 200}
        AddHandler Orologio.Tick,
            Sub()
                ' The dialog is found by its caption.
                Dim Dialogo As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Text = "Save As")
                If Dialogo Is Nothing Then Exit Sub
                ' Disposed at once so that only one dialog is answered.
                Orologio.Dispose()
                ' The file name box is the ComboBox with DropDown style.
                If NomeFile <> "" Then Dialogo.Controls.OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = NomeFile
                Dialogo.Controls.OfType(Of Button).First(Function(B) B.Text = If(NomeFile = "", "Cancel", "Save")).PerformClick()
            End Sub
        Orologio.Start()
    End Sub

    <Fact>
    Sub OltreCentoEserciziRestanoTuttiNelFoglio()
        Scegli(3)
        Dim Righe As New List(Of String)
        ' 105 problems, more than 100, all of which must stay on the sheet.
        For Problema As Integer = 1 To 105
            Dim Testo As String = Consegna()
            Righe.Add(Testo & Risolvi() & " ")
            Trova(Of Button)(Es, "PulsanteAvanti").PerformClick()
        Next
        Voce("ApriFoglioOpenOfficeToolStripMenuItem").PerformClick()
        Dim Foglio() As String = ClsOO_TestoTest.PaginaAperta().Lines
        ' Problem lines end with a space; Errori lines end with one too, so they are filtered out.
        Assert.Equal(Righe, Foglio.Where(Function(R) R.EndsWith(" ") And Not R.StartsWith("Errori")))
    End Sub

    <Fact>
    Sub SalvaPdfScriveIlFoglioNascostoNelFileScelto()
        Scegli(3)
        Dim Testo As String = Consegna(), Risposta As String = Risolvi()
        ' A unique name in the temp folder, so no earlier file is overwritten.
        Dim Pdf As String = IO.Path.Combine(IO.Path.GetTempPath(), "scheda" & Guid.NewGuid.ToString("N") & ".pdf")
        RispondiAlDialogo(Pdf)
        Voce("SalvaPDFToolStripMenuItem").PerformClick()
        ' Saving as PDF leaves no page open.
        Assert.Null(ClsOO_TestoTest.PaginaAperta())
        Dim Righe() As String = IO.File.ReadAllLines(Pdf)
        ' Skip(1) drops the date line; the error count equals the answer, as Risolvi tries every
        ' number below it.
        Assert.Equal({"Pari e dispari", "Esatti: 1    Errati: " & Risposta, "", Testo & Risposta & " "}, Righe.Skip(1).Take(4).ToArray())
        IO.File.Delete(Pdf)
        ' A cancelled dialog must write no file.
        RispondiAlDialogo("")
        Voce("SalvaPDFToolStripMenuItem").PerformClick()
        Assert.False(IO.File.Exists(Pdf))
    End Sub

    <Fact>
    Sub ParlaPoiEsciTornaAlMenu()
        Scegli(1)
        Dim Parla = Trova(Of Button)(Es, "ButtonParla")
        Assert.True(Parla.Visible)
        Parla.PerformClick()
        ' Esci must dispose the exercise form and show the menu again; DoEvents lets those
        ' messages run first.
        Es.MainMenu1.Items("mnuEsci").PerformClick()
        Application.DoEvents()
        Assert.True(Menu.Visible)
        Assert.True(Es.IsDisposed)
    End Sub

End Class
