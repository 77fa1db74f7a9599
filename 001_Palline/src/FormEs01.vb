' Drives a series of word problems about coloured balls held by Terry, Tobia and Lucilla.
' GeneraEsercizio resets the timer and calls CreaProblema, which picks a case from TipoEsercizio
' and runs one builder. Each builder sets NumeroEsatto, places the characters in the Flash
' control, writes the text to LabelConsegna and to ArchivioPerStampa, and shows either the
' two-button panel or the number panel. The answer handlers compare the input with NumeroEsatto:
' wrong tries are logged, and a right one calls RispostaEsatta to store the time and move to a new
' row. StampaScheda prints the solved rows to OpenOffice or PDF.
Imports System
Imports LibIvana
Public Class FormEs01
    ''' <summary>
    ''' Each row holds one exercise, rows 0 to 100 at first; RispostaEsatta adds rows when they run
    ''' out. Column 0 holds the problem text with the right answer appended. Column 1 collects the
    ''' wrong answers in the order given. Column 2 holds the solving time. The row in use is always
    ''' QuantiEserciziCompletati.
    ''' </summary>
    Dim ArchivioPerStampa(100, 2) As String
    ''' <summary>
    ''' Counts right answers only, so a wrong try leaves it unchanged and retries keep writing to
    ''' the same row. StampaScheda prints rows 0 up to one less than this value, so the row of an
    ''' exercise that is not yet solved never appears in a printout.
    ''' </summary>
    Dim QuantiEserciziCompletati As Integer = 0

    ''' <summary>
    ''' One generator is shared by every builder and by RicavaStringhe. Next excludes its upper
    ''' bound, so Next(2, NumeroMassimo + 1) yields 2 to NumeroMassimo inclusive, and Next(2,
    ''' NumeroMassimo) stops one below it.
    ''' </summary>
    Dim MioRandom As New Random
    ''' <summary>
    ''' Counts Timer1 ticks since GeneraEsercizio set it back to zero. It stops growing only when a
    ''' right-answer handler stops Timer1, and RispostaEsatta then turns it into the time stored in
    ''' column 2.
    ''' </summary>
    Dim Tempo As Integer = 0

    ''' <summary>
    ''' The builder number chosen by CreaProblema, from 1 to 65. It keeps its last value between
    ''' rounds.
    ''' </summary>
    Dim CasoProblema As Integer = 0
    ''' <summary>
    ''' NumeroEsatto holds the expected answer. In two-button problems it is the number of the right
    ''' button (1 for Button1, 2 for Button2). In number problems it is the count the child must
    ''' type into TextBoxNumero.
    ''' </summary>
    Dim NumeroEsatto, NumeroPerPagina As Integer
    Dim CalcolaDadi As Boolean = False '### esercizi con dadi
    ''' <summary>
    ''' Upper limit for the drawn counts and, in many builders, for their sum. At its initial 10,
    ''' two-count comparisons use values from 2 to 10, and the sum loops keep totals within 10.
    ''' </summary>
    Dim NumeroMassimo As Integer = 10
    ''' <summary>
    ''' Colour words set by RicavaStringhe for the current problem. They always name three different
    ''' colours, and they are read both by the problem text and, in cases 13 to 23, by the button
    ''' captions. Each builder must call RicavaStringhe before building its text.
    ''' </summary>
    Dim Str1 As String = ""
    Dim Str2 As String = ""
    Dim Str3 As String = ""

    ''' <summary>
    ''' Stops any speech in progress before showing the menu form and closing this one, so nothing
    ''' keeps being read aloud once this form is gone.
    ''' </summary>
    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        FormVoce.InterrompiLettura()
        FormMenu.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares the form without creating an exercise. All answer panels start hidden, and the
    ''' first problem is generated only after Shown starts TimerAvvio.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Randomize()
        ImpostaForm(Me)
        CtrlEsattiErratiVerticale1.Azzera()
        ImpostaImmaginiRinforzo()
        ' The speak button appears only when the speech setting is on. ButtonParla_Click reads
        ' whatever LabelConsegna holds at the time.
        ButtonParla.Visible = My.Settings.UtilizzaSintesiVocale
        ' The instruction label gets a font from CreaFont at its current size, and then every
        ' answer panel is hidden until a builder shows one.
        LabelConsegna.Font = CreaFont(LabelConsegna.Font.Size) : NascondiPanel()
    End Sub

    ''' <summary>
    ''' Starts a round. Tempo goes back to zero before Timer1 starts. PulsanteAvanti stays disabled
    ''' until RispostaEsatta enables it, so an unsolved exercise cannot be skipped with it. The new
    ''' problem writes into the row that QuantiEserciziCompletati points at.
    ''' </summary>
    Private Sub GeneraEsercizio()
        Tempo = 0 : PulsanteAvanti.Enabled = False : CtrlEsattiErratiVerticale1.NessunaFaccia()
        CreaProblema() : Timer1.Start()
    End Sub

    ''' <summary>
    ''' Hides every answer panel. RispostaEsatta calls it, so no further answer can reach a solved
    ''' exercise's row, and each builder then shows only the one panel its case needs.
    ''' </summary>
    Private Sub NascondiPanel()
        PanelDuePulsanti.Visible = False : PanelNumero.Visible = False : PanelTrePulsanti.Visible = False
    End Sub

#Region "CaricaProblema"
    ''' <summary>
    ''' Next excludes its upper bound, so Next(24, 37) gives 24 to 36 and Next(1, 66) gives 1 to 65.
    ''' A TipoEsercizio outside 1 to 4 leaves CasoProblema unchanged. The last case then runs again,
    ''' or, while it is still 0, no builder runs and no panel is shown.
    ''' </summary>
    Private Sub CreaProblema()
        '...TipoEsercizio: 1=casi 24-36, 2=casi 1-23, 3=37-65, 4=casi 1-65
        Select Case TipoEsercizio
            Case 1 : CasoProblema = MioRandom.Next(24, 37)
            Case 2 : CasoProblema = MioRandom.Next(1, 24)
            Case 3 : CasoProblema = MioRandom.Next(37, 66)
            Case 4 : CasoProblema = MioRandom.Next(1, 66)
        End Select

        ' Each case number calls the builder with the same number. A value outside 1 to 65 runs
        ' nothing.
        Select Case CasoProblema
            Case 1 : CreaProblema1()
            Case 2 : CreaProblema2()
            Case 3 : CreaProblema3()
            Case 4 : CreaProblema4()
            Case 5 : CreaProblema5()
            Case 6 : CreaProblema6()
            Case 7 : CreaProblema7()
            Case 8 : CreaProblema8()
            Case 9 : CreaProblema9()
            Case 10 : CreaProblema10()
            Case 11 : CreaProblema11()
            Case 12 : CreaProblema12()
            Case 13 : CreaProblema13()
            Case 14 : CreaProblema14()
            Case 15 : CreaProblema15()
            Case 16 : CreaProblema16()
            Case 17 : CreaProblema17()
            Case 18 : CreaProblema18()
            Case 19 : CreaProblema19()
            Case 20 : CreaProblema20()
            Case 21 : CreaProblema21()
            Case 22 : CreaProblema22()
            Case 23 : CreaProblema23()
            Case 24 : CreaProblema24()
            Case 25 : CreaProblema25()
            Case 26 : CreaProblema26()
            Case 27 : CreaProblema27()
            Case 28 : CreaProblema28()
            Case 29 : CreaProblema29()
            Case 30 : CreaProblema30()
            Case 31 : CreaProblema31()
            Case 32 : CreaProblema32()
            Case 33 : CreaProblema33()
            Case 34 : CreaProblema34()
            Case 35 : CreaProblema35()
            Case 36 : CreaProblema36()
            Case 37 : CreaProblema37()
            Case 38 : CreaProblema38()
            Case 39 : CreaProblema39()
            Case 40 : CreaProblema40()
            Case 41 : CreaProblema41()
            Case 42 : CreaProblema42()
            Case 43 : CreaProblema43()
            Case 44 : CreaProblema44()
            Case 45 : CreaProblema45()
            Case 46 : CreaProblema46()
            Case 47 : CreaProblema47()
            Case 48 : CreaProblema48()
            Case 49 : CreaProblema49()
            Case 50 : CreaProblema50()
            Case 51 : CreaProblema51()
            Case 52 : CreaProblema52()
            Case 53 : CreaProblema53()
            Case 54 : CreaProblema54()
            Case 55 : CreaProblema55()
            Case 56 : CreaProblema56()
            Case 57 : CreaProblema57()
            Case 58 : CreaProblema58()
            Case 59 : CreaProblema59()
            Case 60 : CreaProblema60()
            Case 61 : CreaProblema61()
            Case 62 : CreaProblema62()
            Case 63 : CreaProblema63()
            Case 64 : CreaProblema64()
            Case 65 : CreaProblema65()
        End Select

    End Sub

    ''' <summary>
    ''' Comparison answered with the DI PIÙ / DI MENO buttons. The loop redraws while NumeroMinore
    ''' is greater than or equal to NumeroMaggiore, ties included, so Terry, holding NumeroMaggiore,
    ''' always has strictly more, and DI PIÙ on Button1 is right. Example: with 7 and 4, Terry has
    ''' seven and Tobia four, and the question about Terry's balls is answered by Button1.
    ''' </summary>
    Private Sub CreaProblema1()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "DI PIÙ" : Button2.Text = "DI MENO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(3, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        ' RicavaStringhe must run before the text is built because the text reads Str1 and Str2.
        ' Here Str1 is Terry's colour and Str2 is Tobia's.
        RicavaStringhe()
        ' CasoTmp only changes the wording. Case 0 names Terry, and case 1 names his colour Str1.
        ' Both ask about the same balls, so NumeroEsatto stays valid for either.
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di più o di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di più o di meno?  "
        End Select
        ' The text goes into column 0 before any answer is given. A right answer later appends the
        ' chosen caption to it, so the printout shows each problem with its answer.
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' The loop here ends only when NumeroMinore exceeds NumeroMaggiore, so Terry, holding
    ''' NumeroMaggiore, has fewer balls, and DI MENO on Button2 is right. Example: with 3 and 8,
    ''' Terry has three and Tobia eight, so Terry's balls are fewer.
    ''' </summary>
    Private Sub CreaProblema2()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "DI PIÙ" : Button2.Text = "DI MENO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di più o di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di più o di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia holds the larger count because the loop ends only when NumeroMinore &gt;
    ''' NumeroMaggiore. The question asks about Tobia's balls, by name or by colour Str2, so DI PIÙ
    ''' on Button1 is right. Example: Terry 4, Tobia 9.
    ''' </summary>
    Private Sub CreaProblema3()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "DI PIÙ" : Button2.Text = "DI MENO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di più o di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di più o di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia holds the smaller count because the loop ends only when NumeroMinore &lt;
    ''' NumeroMaggiore. The question asks about his balls, so DI MENO on Button2 is right. Example:
    ''' Terry 6, Tobia 2.
    ''' </summary>
    Private Sub CreaProblema4()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "DI PIÙ" : Button2.Text = "DI MENO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di più o di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di più o di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Yes/no version, with Button1 reading SÌ and Button2 reading NO. Terry has strictly more, and
    ''' the question asks whether his balls are more, so SÌ (1) is right. Example: Terry 8, Tobia 5.
    ''' </summary>
    Private Sub CreaProblema5()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di più?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Terry has fewer here because the loop keeps NumeroMinore above NumeroMaggiore. The question
    ''' asks whether Terry's balls are more, so NO (2) is right. Example: Terry 2, Tobia 7.
    ''' </summary>
    Private Sub CreaProblema6()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di più?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has more, and the question asks whether Tobia's balls are more, so SÌ (1) is right.
    ''' Example: Terry 5, Tobia 10.
    ''' </summary>
    Private Sub CreaProblema7()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di più?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has fewer, and the question asks whether Tobia's balls are more, so NO (2) is right.
    ''' Example: Terry 9, Tobia 3.
    ''' </summary>
    Private Sub CreaProblema8()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di più?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Terry has more, and the question asks whether his balls are fewer, so NO (2) is right.
    ''' Example: Terry 9 and Tobia 3 make the answer to 'di meno?' NO.
    ''' </summary>
    Private Sub CreaProblema9()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Terry has fewer, and the question asks whether his balls are fewer, so SÌ (1) is right.
    ''' Example: Terry 4, Tobia 6.
    ''' </summary>
    Private Sub CreaProblema10()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Terry sono di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str1 & " sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has more, and the question asks whether his balls are fewer, so NO (2) is right.
    ''' </summary>
    Private Sub CreaProblema11()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has fewer, and the question asks whether his balls are fewer, so SÌ (1) is right.
    ''' </summary>
    Private Sub CreaProblema12()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        Button1.Text = "SÌ" : Button2.Text = "NO"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline di Tobia sono di meno?  "
            Case 1 : LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Le palline " & Str2 & " sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' A who-has-more question with captions set per wording: TERRY/TOBIA in case 0, or the
    ''' upper-cased Str1/Str2 in case 1. Str1 is Terry's colour and Str2 Tobia's, so Button1 always
    ''' stands for Terry. Terry has strictly more, so 1 is right. Example: 6 and 2 with Str1 rosse
    ''' make Button1 read ROSSE, and that button is right.
    ''' </summary>
    Private Sub CreaProblema13()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Quali palline sono in numero maggiore?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has strictly more, so the who-has-more question is answered by Button2, captioned
    ''' either TOBIA or his colour Str2.
    ''' </summary>
    Private Sub CreaProblema14()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Quali palline sono in numero maggiore?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Terry has strictly more, so asking who has fewer points to Tobia on Button2.
    ''' </summary>
    Private Sub CreaProblema15()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore >= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Chi ne ha di meno?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Quali palline sono in numero minore?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has strictly more, so asking who has fewer points to Terry on Button1.
    ''' </summary>
    Private Sub CreaProblema16()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMinore <= NumeroMaggiore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Chi ne ha di meno?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ". Quali palline sono in numero minore?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Only Terry's count is drawn, and the text says Tobia has two more. NumeroMaggiore comes from
    ''' Next(2, NumeroMassimo - 1), so it runs from 2 to NumeroMassimo - 2. With 10, Terry has at
    ''' most 8 and Tobia at most 10. Tobia has more, so Button2 is right.
    ''' </summary>
    Private Sub CreaProblema17()
        Dim NumeroMaggiore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo - 1)
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in più. Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in più. Quali sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Same setup as case 17, with Tobia two ahead. Asking who has fewer points to Terry, so
    ''' Button1 is right.
    ''' </summary>
    Private Sub CreaProblema18()
        Dim NumeroMaggiore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo - 1)
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in più. Chi ne ha di meno?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in più. Quali sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has two fewer. The lower bound of 3 keeps Tobia's implied count at least 1, since
    ''' Terry with 3 leaves Tobia with 1. Asking who has more points to Terry, so Button1 is right.
    ''' </summary>
    Private Sub CreaProblema19()
        Dim NumeroMaggiore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(3, NumeroMassimo + 1)
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in meno. Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in meno. Quali sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Same setup as case 19, with Tobia two behind. Asking who has fewer points to Tobia, so
    ''' Button2 is right.
    ''' </summary>
    Private Sub CreaProblema20()
        Dim NumeroMaggiore As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(3, NumeroMassimo + 1)
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in meno. Chi ne ha di meno?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha due in meno. Quali sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has QuantoInPiu more. The loop redraws until NumeroMaggiore + QuantoInPiu, Tobia's
    ''' implied count, is at most NumeroMassimo. With 10, the pair 4 and 5 passes (Tobia 9), while 6
    ''' and 7 (13) is redrawn. Asking who has more points to Tobia, so Button2 is right.
    ''' </summary>
    Private Sub CreaProblema21()
        Dim NumeroMaggiore, QuantoInPiu As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(3, NumeroMassimo)
        QuantoInPiu = MioRandom.Next(3, NumeroMassimo)
        While NumeroMaggiore + QuantoInPiu > NumeroMassimo
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            QuantoInPiu = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInPiu) & " in più. Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInPiu) & " in più. Quali sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Tobia has QuantoInMeno fewer. The loop ends only when NumeroMaggiore exceeds QuantoInMeno,
    ''' so Tobia's implied count is at least 1. For example, 7 and 3 give Tobia 4, while 5 and 5 are
    ''' redrawn. Asking who has more points to Terry, so Button1 is right.
    ''' </summary>
    Private Sub CreaProblema22()
        Dim NumeroMaggiore, QuantoInMeno As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(3, NumeroMassimo)
        QuantoInMeno = MioRandom.Next(3, NumeroMassimo)
        While NumeroMaggiore <= QuantoInMeno
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            QuantoInMeno = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInMeno) & " in meno. Chi ne ha di più?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInMeno) & " in meno. Quali sono di più?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Same draw as case 22. Asking who has fewer points to Tobia, so Button2 is right.
    ''' </summary>
    Private Sub CreaProblema23()
        Dim NumeroMaggiore, QuantoInMeno As Integer
        Dim CasoTmp As Integer
        NumeroMaggiore = MioRandom.Next(3, NumeroMassimo)
        QuantoInMeno = MioRandom.Next(3, NumeroMassimo)
        While NumeroMaggiore <= QuantoInMeno
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            QuantoInMeno = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        CasoTmp = MioRandom.Next(2)
        Select Case CasoTmp
            Case 0
                Button1.Text = "TERRY" : Button2.Text = "TOBIA"
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInMeno) & " in meno. Chi ne ha di meno?  "
            Case 1
                Button1.Text = Str1.ToUpper : Button2.Text = Str2.ToUpper
                LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(QuantoInMeno) & " in meno. Quali sono di meno?  "
        End Select
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Terry holds NumeroMaggiore and Tobia NumeroMinore, and the loop makes NumeroMaggiore
    ''' strictly larger, so only one character matches the number asked. The question names
    ''' NumeroMaggiore, so Terry on Button1 is right. Example: 7 and 3 give a question about seven
    ''' balls.
    ''' </summary>
    Private Sub CreaProblema24()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Button1.Text = "TERRY" : Button2.Text = "TOBIA"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMaggiore <= NumeroMinore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(NumeroMinore) & ". Chi ha " & NumLett(NumeroMaggiore) & " palline?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Same draw as case 24, with the two counts always different. The question names NumeroMinore,
    ''' so Tobia on Button2 is right.
    ''' </summary>
    Private Sub CreaProblema25()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Button1.Text = "TERRY" : Button2.Text = "TOBIA"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMaggiore <= NumeroMinore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(NumeroMinore) & ". Chi ha " & NumLett(NumeroMinore) & " palline?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Asks whose balls are of colour Str1, which is Terry's, so Button1 is right. The counts only
    ''' fill in the text.
    ''' </summary>
    Private Sub CreaProblema26()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Button1.Text = "TERRY" : Button2.Text = "TOBIA"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMaggiore <= NumeroMinore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 1
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(NumeroMinore) & ". Di chi sono le palline " & Str1 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' Asks whose balls are of colour Str2, which is Tobia's, so Button2 is right.
    ''' </summary>
    Private Sub CreaProblema27()
        Dim NumeroMaggiore, NumeroMinore As Integer
        Button1.Text = "TERRY" : Button2.Text = "TOBIA"
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        While NumeroMaggiore <= NumeroMinore
            NumeroMaggiore = MioRandom.Next(2, NumeroMassimo)
            NumeroMinore = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = 2
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia, che le ha " & Str2 & ", ne ha " & NumLett(NumeroMinore) & ".  Di chi sono le palline " & Str2 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelDuePulsanti.Visible = True
    End Sub

    ''' <summary>
    ''' First number-input case. The text box is emptied first, and NumeroEsatto is the count itself
    ''' rather than a button number. The two counts are drawn independently and may be equal. The
    ''' answer is read straight from NumeroMaggiore, Terry's count named by his colour Str1.
    ''' </summary>
    Private Sub CreaProblema28()
        TextBoxNumero.Text = ""
        Dim NumeroMaggiore, NumeroMinore As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroEsatto = NumeroMaggiore
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ".  Quante sono le palline " & Str1 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        ' Focus is wrapped in an empty Try, so a failure to focus the box never stops the round.
        ' The panel is already visible by this point.
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same draw as case 28. The question asks for the Str2 balls, which are Tobia's, so the answer
    ''' is NumeroMinore.
    ''' </summary>
    Private Sub CreaProblema29()
        TextBoxNumero.Text = ""
        Dim NumeroMaggiore, NumeroMinore As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroEsatto = NumeroMinore
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ".  Quante sono le palline " & Str2 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Asks for Terry's balls by name, so the answer is NumeroMaggiore.
    ''' </summary>
    Private Sub CreaProblema30()
        TextBoxNumero.Text = ""
        Dim NumeroMaggiore, NumeroMinore As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroEsatto = NumeroMaggiore
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ".  Quante sono le palline di Terry?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Asks for Tobia's balls by name, so the answer is NumeroMinore.
    ''' </summary>
    Private Sub CreaProblema31()
        TextBoxNumero.Text = ""
        Dim NumeroMaggiore, NumeroMinore As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        NumeroMaggiore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroMinore = MioRandom.Next(2, NumeroMassimo + 1)
        NumeroEsatto = NumeroMinore
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(NumeroMaggiore) & " palline " & Str1 & ". Tobia ha " & NumLett(NumeroMinore) & " palline " & Str2 & ".  Quante sono le palline di Tobia?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Only Terry is shown, and he holds both colours. The loop keeps Numero1 + Numero2 within
    ''' NumeroMassimo, so each count is at most NumeroMassimo - 2. The answer is Numero1, the Str1
    ''' count. Example: 3 and 5 give the answer 3.
    ''' </summary>
    Private Sub CreaProblema32()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
        Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
            Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = Numero1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero2) & " palline " & Str2 & ".  Quante sono le palline " & Str1 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same draw as case 32. The question asks for the Str2 balls, so the answer is Numero2.
    ''' </summary>
    Private Sub CreaProblema33()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
        Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
            Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero2) & " palline " & Str2 & ".  Quante sono le palline " & Str2 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Three counts, each from 2 to NumeroMassimo - 1, with no limit on their sum. The text writes
    ''' the colours literally as rosse, verdi and blu, not from Str1 to Str3, though RicavaStringhe
    ''' still runs. The answer is Numero1, the red count.
    ''' </summary>
    Private Sub CreaProblema34()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        NumeroEsatto = Numero1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline rosse, " & NumLett(Numero2) & " palline verdi e " & NumLett(Numero3) & " palline blu.  Quante sono le palline rosse?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same three counts and fixed colours as case 34. The answer is Numero2, the green count.
    ''' </summary>
    Private Sub CreaProblema35()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        NumeroEsatto = Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline rosse, " & NumLett(Numero2) & " palline verdi e " & NumLett(Numero3) & " palline blu.  Quante sono le palline verdi?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same three counts and fixed colours as case 34. The answer is Numero3, the blue count.
    ''' </summary>
    Private Sub CreaProblema36()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        NumeroEsatto = Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline rosse, " & NumLett(Numero2) & " palline verdi e " & NumLett(Numero3) & " palline blu.  Quante sono le palline blu?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Addition: Terry's Numero1 and Tobia's Numero2 are put together, so the answer is Numero1 +
    ''' Numero2. The loop keeps the sum within NumeroMassimo. Example: 4 + 5 = 9 with a limit of 10.
    ''' </summary>
    Private Sub CreaProblema37()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
            Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Terry ha " & NumLett(Numero1) & " palline " & Str1 & ". Tobia ha " & NumLett(Numero2) & " palline " & Str2 & ". Le mettono insieme. Quante sono le palline?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Only Tobia is shown, holding balls of both colours Str1 and Str2. The answer is their total,
    ''' Numero1 + Numero2, kept within NumeroMassimo by the loop.
    ''' </summary>
    Private Sub CreaProblema38()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
            Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero2) & " palline " & Str2 & ". Quante sono le palline di Tobia?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The text gives Tobia's total as Numero1 + Numero2 and says Numero2 of them are Str2. The
    ''' child subtracts to find the Str1 balls, which is Numero1. Example: 3 and 4 give a total of
    ''' seven, four of them Str2, so the answer is 3.
    ''' </summary>
    Private Sub CreaProblema39()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo + 1)
            Numero2 = MioRandom.Next(2, NumeroMassimo + 1)
        End While
        NumeroEsatto = Numero1 '### ATTENZIONE, CON QUESTO PROBLEMA NUMERO1 E NUMERO2 SI RIFERISCONO ALLO STESSO COLORE
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 1, 0)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1 + Numero2) & " palline; " & NumLett(Numero2) & " palline sono " & Str2 & " e le altre sono " & Str1 & ". Quante sono le palline " & Str1 & "?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The loop keeps the three counts' sum within NumeroMassimo. With 10 and every count at least
    ''' 2, the sum lies between 6 and 10. Tobia gives the Str1 and Str2 balls to Terry and the Str3
    ''' balls to Lucilla, so Lucilla ends with Numero3.
    ''' </summary>
    Private Sub CreaProblema40()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & ", " & NumLett(Numero2) & " palline " & Str2 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        ' The second sentence is appended to the first, so LabelConsegna holds the full problem
        ' before it is archived.
        LabelConsegna.Text = LabelConsegna.Text & "Dà le palline " & Str1 & " e " & Str2 & " a Terry e quelle " & Str3 & " a Lucilla. Quante palline ha ora Lucilla?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same split as case 40, but the question asks about Terry, who receives the Str1 and Str2
    ''' balls, so the answer is Numero1 + Numero2. Example: 2, 3 and 4 give 5.
    ''' </summary>
    Private Sub CreaProblema41()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & ", " & NumLett(Numero2) & " palline " & Str2 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Dà le palline " & Str1 & " e " & Str2 & " a Terry e quelle " & Str3 & " a Lucilla. Quante palline ha ora Terry?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Here Terry gets only the Str2 balls, and Lucilla gets both Str3 and Str1, so the answer is
    ''' Numero1 + Numero3. Example: 2, 3 and 4 give 6.
    ''' </summary>
    Private Sub CreaProblema42()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & ", " & NumLett(Numero2) & " palline " & Str2 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Dà le palline " & Str2 & " a Terry e quelle " & Str3 & " e " & Str1 & " a Lucilla. Quante palline ha ora Lucilla?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' All of Tobia's balls go to Lucilla, so the answer is the sum of all three counts. The loop
    ''' keeps that sum within NumeroMassimo.
    ''' </summary>
    Private Sub CreaProblema43()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & ", " & NumLett(Numero2) & " palline " & Str2 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Dà tutte le palline a Lucilla. Quante palline ha ora Lucilla?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Two counts with a sum no greater than NumeroMassimo, all given to Lucilla, so the answer is
    ''' Numero1 + Numero2.
    ''' </summary>
    Private Sub CreaProblema44()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Dà tutte le palline a Lucilla. Quante palline ha ora Lucilla?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The text gives Tobia's total as Numero1 + Numero2. He gives the Numero2 Str2 balls away and
    ''' keeps the Str1 ones, so the answer is Numero1. Example: 5 and 3 give a total of eight, and
    ''' he keeps 5.
    ''' </summary>
    Private Sub CreaProblema45()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero1 + Numero2) & " palline. Dà a Lucilla le " & NumLett(Numero2) & " palline " & Str2 & " e tiene per sè quelle " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante palline rimangono a Tobia?  "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Only Lucilla is shown. The text gives her total and the Str2 part, so the answer is the Str1
    ''' remainder, Numero1.
    ''' </summary>
    Private Sub CreaProblema46()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1 + Numero2) & " palline. Di queste " & NumLett(Numero2) & " sono " & Str2 & " e le altre " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante sono quelle " & Str1 & "? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Mirror of case 46: the text gives the Str1 part, so the answer is the Str2 remainder,
    ''' Numero2.
    ''' </summary>
    Private Sub CreaProblema47()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1 + Numero2) & " palline. Di queste " & NumLett(Numero1) & " sono " & Str1 & " e le altre " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante sono quelle " & Str2 & "? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla's two counts are added, so the answer is Numero1 + Numero2.
    ''' </summary>
    Private Sub CreaProblema48()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(0, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante palline ha Lucilla? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla and Terry both have Str1 balls and Tobia has Str2 balls, so counting the Str1 balls
    ''' gives Numero1 + Numero2. Example: 2, 3 and 4 give 5.
    ''' </summary>
    Private Sub CreaProblema49()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante sono le palline " & Str1 & "? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Here Str1 belongs to Lucilla and Tobia, and Terry has Str2, so the answer is Numero1 +
    ''' Numero3.
    ''' </summary>
    Private Sub CreaProblema50()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante sono le palline " & Str1 & "? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Here Str1 belongs to Terry and Tobia, and Lucilla has Str2, so the answer is Numero2 +
    ''' Numero3.
    ''' </summary>
    Private Sub CreaProblema51()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero2 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante sono le palline " & Str1 & "? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Tobia gives all his Str3 balls to Lucilla, so she ends with Numero1 + Numero3. Terry's count
    ''' does not change the answer.
    ''' </summary>
    Private Sub CreaProblema52()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia dà le sue palline a Lucilla. Quante palline ha ora Lucilla? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Tobia gives away all his balls, so the answer is 0. The key filter lets the digit 0 through,
    ''' and CInt turns it into 0 for the comparison.
    ''' </summary>
    Private Sub CreaProblema53()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = 0
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia dà le sue palline a Lucilla. Quante palline ha ora Tobia? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Terry takes no part in the exchange, so his count Numero2 is the answer.
    ''' </summary>
    Private Sub CreaProblema54()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia dà le sue palline a Lucilla. Quante palline ha ora Terry? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Tobia gives one ball away, so the answer is Numero3 - 1. Numero3 is at least 2, so the
    ''' answer is at least 1.
    ''' </summary>
    Private Sub CreaProblema55()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero3 - 1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia dà una delle sue palline a Lucilla. Quante palline ha ora Tobia? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla receives one ball from Tobia, so the answer is Numero1 + 1.
    ''' </summary>
    Private Sub CreaProblema56()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + 1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Tobia dà una delle sue palline a Lucilla. Quante palline ha ora Lucilla? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Terry gives one ball to Lucilla and one to Tobia, so Tobia ends with Numero3 + 1.
    ''' </summary>
    Private Sub CreaProblema57()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero3 + 1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry dà una delle sue palline a Lucilla e una a Tobia. Quante palline ha ora Tobia? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Terry gives two balls away, so the answer is Numero2 - 2. With Numero2 at its lower bound of
    ''' 2, the answer is 0.
    ''' </summary>
    Private Sub CreaProblema58()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero2 - 2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry dà una delle sue palline a Lucilla e una a Tobia. Quante palline ha ora Terry? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla gets one ball from Terry and one from Tobia, so the answer is Numero1 + 2. Example:
    ''' Lucilla with 3 ends with 5.
    ''' </summary>
    Private Sub CreaProblema59()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + 2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 1, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Tobia ha " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry e Tobia regalano una pallina ciascuno a Lucilla. Quante palline ha ora Lucilla? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla has Numero1 and Numero3 balls and Terry has Numero2, so together they have the sum
    ''' of all three. Only Terry and Lucilla are shown.
    ''' </summary>
    Private Sub CreaProblema60()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Se le uniscono, quante palline hanno ora Lucilla e Terry? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The question asks only for Lucilla's two counts, Numero1 + Numero3. Terry's Numero2 is not
    ''' part of the answer.
    ''' </summary>
    Private Sub CreaProblema61()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2, Numero3 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        Numero3 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 + Numero3 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
            Numero3 = MioRandom.Next(3, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero3
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline " & Str1 & " e " & NumLett(Numero3) & " palline " & Str3 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Terry ha " & NumLett(Numero2) & " palline " & Str2 & ". "
        LabelConsegna.Text = LabelConsegna.Text & "Quante palline ha Lucilla? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla has Numero1 and Terry has Numero2 more, so Terry has Numero1 + Numero2. Example: 4
    ''' and 3 give 7. The loop keeps Terry's count within NumeroMassimo.
    ''' </summary>
    Private Sub CreaProblema62()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline. "
        LabelConsegna.Text &= "Terry ne ha " & NumLett(Numero2) & " più di lei. "
        LabelConsegna.Text &= "Quante palline ha Terry? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The text gives Lucilla's count as Numero1 + Numero2 and says Terry has Numero2 fewer, so the
    ''' answer is Numero1. Example: 4 and 3 give Lucilla 7 and Terry 4.
    ''' </summary>
    Private Sub CreaProblema63()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1 + Numero2) & " palline. "
        LabelConsegna.Text &= "Terry ne ha " & NumLett(Numero2) & " meno di lei. "
        LabelConsegna.Text &= "Quante palline ha Terry? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla has Numero1 and Terry Numero1 + Numero2, so together they have 2·Numero1 + Numero2.
    ''' The loop bounds that total by NumeroMassimo. Example: 3 and 2 give Terry 5 and a total of 8.
    ''' </summary>
    Private Sub CreaProblema64()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1) & " palline. "
        LabelConsegna.Text &= "Terry ne ha " & NumLett(Numero2) & " più di lei. "
        LabelConsegna.Text &= "Quante palline hanno se le uniscono? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Lucilla has Numero1 + Numero2, and Terry, Numero2 fewer, has Numero1. Together that is again
    ''' 2·Numero1 + Numero2. Example: 3 and 2 give Lucilla 5, Terry 3 and a total of 8.
    ''' </summary>
    Private Sub CreaProblema65()
        TextBoxNumero.Text = ""
        Dim Numero1, Numero2 As Integer
        'IMPOSTA NUMERO CASUALE MAGGIORE
        Numero1 = MioRandom.Next(2, NumeroMassimo)
        Numero2 = MioRandom.Next(2, NumeroMassimo)
        While Numero1 + Numero1 + Numero2 > NumeroMassimo
            Numero1 = MioRandom.Next(2, NumeroMassimo)
            Numero2 = MioRandom.Next(2, NumeroMassimo)
        End While
        NumeroEsatto = Numero1 + Numero1 + Numero2
        'INIZIO SETUP PERSONAGGI
        PersonaggiVisibili(1, 0, 1)
        RicavaStringhe()
        'FINE SETUP PERSONAGGI
        LabelConsegna.Text = "Lucilla ha " & NumLett(Numero1 + Numero2) & " palline. "
        LabelConsegna.Text &= "Terry ne ha " & NumLett(Numero2) & " meno di lei. "
        LabelConsegna.Text &= "Quante palline hanno se le uniscono? "
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = LabelConsegna.Text
        PanelNumero.Visible = True
        Try : TextBoxNumero.Focus() : Catch ex As Exception : End Try
    End Sub
#End Region

#Region "Altre procedure"
    ''' <summary>
    ''' Sets white labels and the right/wrong images from the settings on the counter control.
    ''' During Load this clears the counters a second time.
    ''' </summary>
    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiVerticale1.ColoreEtichette = Color.White : CtrlEsattiErratiVerticale1.Azzera()
        CtrlEsattiErratiVerticale1.ImpostaImmagini(My.Settings.ImmagineRinforzoSi, My.Settings.ImmagineRinforzoNo)
    End Sub
    ''' <summary>
    ''' Closes a solved exercise. Every caller stops Timer1 and appends the answer to column 0
    ''' first, so the row is complete before the counter moves on. The panels are hidden,
    ''' PulsanteAvanti is enabled, and focus ends on it.
    ''' </summary>
    Public Sub RispostaEsatta()
        NascondiPanel()
        ' The time goes into column 2 before QuantiEserciziCompletati is incremented, so it lands
        ' on the row of the exercise just solved, and the next problem writes a fresh row. Tempo
        ' is in seconds and is written as minutes, a single quote, seconds and a double quote: 75
        ' becomes 1'15".
        CtrlEsattiErratiVerticale1.Esatto() : PulsanteAvanti.Enabled = True : SuonoSi() : ArchivioPerStampa(QuantiEserciziCompletati, 2) = (Tempo \ 60).ToString & "'" & (Tempo Mod 60).ToString & """" : QuantiEserciziCompletati += 1
        ' Fires when the counter passes the last row index. With the initial archive, the 101st
        ' right answer makes the counter 101 > 100, and the new array has rows 0 to 201.
        If QuantiEserciziCompletati > UBound(ArchivioPerStampa, 1) Then
            ' ReDim Preserve can only grow the last dimension, so the rows are copied into a
            ' larger archive with the same three columns.
            Dim Archivio(QuantiEserciziCompletati + 100, 2) As String
            ' Array.Copy treats both arrays as flat, one row after another. With three columns in
            ' each, element (r, c) sits at position 3r + c in both, so (5, 2) lands at 17 and
            ' every row keeps its place.
            Array.Copy(ArchivioPerStampa, Archivio, ArchivioPerStampa.Length)
            ArchivioPerStampa = Archivio
        End If
        PulsanteAvanti.Focus()
    End Sub
    ''' <summary>
    ''' Leaves Timer1 running and NumeroEsatto and the row unchanged, so the same exercise waits for
    ''' another try while its time keeps growing.
    ''' </summary>
    Public Sub RispostaErrata()
        CtrlEsattiErratiVerticale1.Errato() : SuonoNo()
    End Sub
    ''' <summary>
    ''' Resets only the right/wrong counters, which StampaScheda prints in its header. The archive
    ''' rows and QuantiEserciziCompletati are kept, so a later printout still lists the earlier
    ''' exercises.
    ''' </summary>
    Private Sub mnuAzzera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAzzera.Click
        CtrlEsattiErratiVerticale1.Azzera()
    End Sub
    ''' <summary>
    ''' Enabled only by RispostaEsatta and disabled again by GeneraEsercizio, so each new round
    ''' follows a solved one.
    ''' </summary>
    Private Sub PulsanteAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PulsanteAvanti.Click
        GeneraEsercizio()
    End Sub
    ''' <summary>
    ''' False makes StampaScheda open a visible document and leave it open.
    ''' </summary>
    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub
    ''' <summary>
    ''' True makes StampaScheda build a hidden document, save it as PDF and close it.
    ''' </summary>
    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub
    ''' <summary>
    ''' Writes a sheet with the date, the title, the counter totals and one block per solved
    ''' exercise: the text with its right answer, any wrong answers and the time. If OpenOffice is
    ''' not found, it shows a message and returns before creating anything.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)
        If Not LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice() Then MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata") : Exit Sub
        Dim Stmp As String
        Dim I As Integer
        ' Any exception inside is discarded and stops the writing at that point. For a PDF, the
        ' save and close after the Try still run.
        Try
            '... creo nuovo documento OpenOffice
            If SePdf Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If
            '... Intestazione testo consegna e data
            clsOO_Testo.InserisciData()
            ' When MinuscoloMaiuscoloCorsivo is 1, the title is upper-cased, and so is each
            ' problem text in the loop below.
            Stmp = "Pari e dispari" : If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then clsOO_Testo.InserisciTitolo(Stmp.ToUpper) Else clsOO_Testo.InserisciTitolo(Stmp)
            Stmp = "Esatti: " & CtrlEsattiErratiVerticale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiVerticale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(Stmp, 0)
            '... Descrizione delle consegne
            For I = 0 To QuantiEserciziCompletati - 1
                ' The upper-cased text is written back into the archive, so it stays upper-cased
                ' in later printouts of the same session.
                If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then ArchivioPerStampa(I, 0) = ArchivioPerStampa(I, 0).ToUpper
                ' Each block starts by creating a text cursor and moving it to the end, then
                ' writing an empty line, so blocks are appended in row order.
                clsOO_Testo.Crea_OggCursoreTesto()
                clsOO_Testo.CursoreInFondo() : clsOO_Testo.ScriviTesto("", 0)
                clsOO_Testo.ScriviTesto(ArchivioPerStampa(I, 0), 0)
                ' Joining with an empty string turns a row that never received a wrong answer
                ' (Nothing) into an empty string, so Trim has a string to work on. The Errori line
                ' is written only when at least one wrong try was recorded.
                If (ArchivioPerStampa(I, 1) & "").Trim > "" Then clsOO_Testo.ScriviTesto("Errori:  " & ArchivioPerStampa(I, 1), 0)
                clsOO_Testo.ScriviTesto("Tempo:  " & ArchivioPerStampa(I, 2), 0)
                clsOO_Testo.ScriviTesto("", 0)
            Next
        Catch ex As Exception
        End Try
        ' Only the hidden PDF document is saved and closed. The visible one stays open in
        ' OpenOffice.
        If SePdf Then
            clsOO_Testo.SalvaPDF()
            clsOO_Testo.ChiudiDocumento()
        End If
    End Sub

    ''' <summary>
    ''' Stops any reading first so the texts do not overlap. After a right answer the label already
    ''' ends with that answer, so it is read too.
    ''' </summary>
    Private Sub ButtonParla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonParla.Click
        FormVoce.InterrompiLettura()
        FormVoce.Parla(LabelConsegna.Text)
    End Sub
#End Region

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs only between the Start in GeneraEsercizio and the Stop in a right-answer handler.
        Tempo += 1
    End Sub

    ''' <summary>
    ''' The first exercise is created only after the form has been shown, by way of TimerAvvio.
    ''' </summary>
    Private Sub FormEs01_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        TimerAvvio.Start()
    End Sub

    Private Sub TimerAvvio_Tick(sender As System.Object, e As System.EventArgs) Handles TimerAvvio.Tick
        ' The timer is stopped before GeneraEsercizio, so this tick runs only once and later
        ' rounds come from PulsanteAvanti.
        TimerAvvio.Stop() : GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Button1 is right when NumeroEsatto is 1. On a right click, the caption goes into column 0
    ''' and onto the label. On a wrong click, it is appended to column 1 with two spaces, which
    ''' StampaScheda prints after Errori. sender.text is resolved at run time on the Object sender.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If NumeroEsatto = 1 Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "  "
            RispostaErrata()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of Button1_Click: Button2 is right only when NumeroEsatto is 2.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If NumeroEsatto = 2 Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "  "
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (8), Ctrl+C (3) and Enter (13). Every other key is dropped,
    ''' so typed input is digits only by the time CInt reads it.
    ''' </summary>
    Private Sub TextBoxNumero_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumero.KeyPress
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 3 And Asc(e.KeyChar) <> 13 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Answers only on the release of Enter, only while the number panel is visible, and only if
    ''' the box is not blank. Once RispostaEsatta hides the panel, further Enter releases do
    ''' nothing. Wrong answers are logged with three spaces.
    ''' </summary>
    Private Sub TextBoxNumero_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxNumero.KeyUp
        If Not PanelNumero.Visible Then Exit Sub
        If TextBoxNumero.Text.Trim = "" Then Exit Sub
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' CInt converts the typed digits. In number cases NumeroEsatto is the expected count, so 0
        ' is a valid answer in case 53.
        If CInt(TextBoxNumero.Text) = NumeroEsatto Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "   "
            RispostaErrata()
        End If
    End Sub
    ''' <summary>
    ''' Makes the same check as the KeyUp handler, but it is bound to MouseUp rather than Click, so
    ''' it fires on a mouse release over the button. It reads TextBoxNumero directly instead of
    ''' sender.
    ''' </summary>
    Private Sub PulsanteConfermaNumero_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PulsanteConfermaNumero.MouseUp
        If Not PanelNumero.Visible Then Exit Sub
        If TextBoxNumero.Text.Trim = "" Then Exit Sub
        If CInt(TextBoxNumero.Text) = NumeroEsatto Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= TextBoxNumero.Text & " "
            LabelConsegna.Text &= TextBoxNumero.Text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= TextBoxNumero.Text & "   "
            RispostaErrata()
        End If
    End Sub


    ''' <summary>
    ''' Turns a count into words through the library's lowercase format. Every problem text shows
    ''' its numbers this way, while answers are typed as digits.
    ''' </summary>
    Private Function NumLett(NumTmp As Integer) As String
        Return LibreriaMatematica.ConvertiDaCifreInLettere.NumeroInLettere(NumTmp, LibreriaMatematica.ConvertiDaCifreInLettere.EnumFormatoNumeroInLettere.Minuscolo)
    End Function


#Region "Personaggi da far vedere"
    ''' <summary>
    ''' Each argument is 0 to hide or 1 to show Terry, Tobia and Lucilla. In a single-line If, all
    ''' the statements after Else form one branch. So a shown character gets a name label and a
    ''' fixed position (x 570, 680 or 745, y 85, as TSetProperty indices 0 and 1), while a hidden
    ''' one only gets an empty name.
    ''' </summary>
    Private Sub PersonaggiVisibili(Vis1 As Integer, Vis2 As Integer, Vis3 As Integer)
        If Vis1 = 0 Then AxShockwaveFlash1.SetVariable("nometerry", "") Else AxShockwaveFlash1.SetVariable("nometerry", "TERRY") : AxShockwaveFlash1.TSetProperty("terry", 0, 570) : AxShockwaveFlash1.TSetProperty("terry", 1, 85)
        If Vis2 = 0 Then AxShockwaveFlash1.SetVariable("nometobia", "") Else AxShockwaveFlash1.SetVariable("nometobia", "TOBIA") : AxShockwaveFlash1.TSetProperty("tobia", 0, 680) : AxShockwaveFlash1.TSetProperty("tobia", 1, 85)
        If Vis3 = 0 Then AxShockwaveFlash1.SetVariable("nomelucilla", "") Else AxShockwaveFlash1.SetVariable("nomelucilla", "LUCILLA") : AxShockwaveFlash1.TSetProperty("lucilla", 0, 745) : AxShockwaveFlash1.TSetProperty("lucilla", 1, 85)

        ' The clips named rossa, verde and blu, numbered 0 to 21, are moved back to x 190, 260 and
        ' 330 at y 70 on every call. If one call throws, the loop stops there and the remaining
        ' clips keep their place.
        Try
            For I As Integer = 0 To 21
                AxShockwaveFlash1.TSetProperty("rossa" & I.ToString.Trim, 0, 190)
                AxShockwaveFlash1.TSetProperty("rossa" & I.ToString.Trim, 1, 70)
                AxShockwaveFlash1.TSetProperty("verde" & I.ToString.Trim, 0, 260)
                AxShockwaveFlash1.TSetProperty("verde" & I.ToString.Trim, 1, 70)
                AxShockwaveFlash1.TSetProperty("blu" & I.ToString.Trim, 0, 330)
                AxShockwaveFlash1.TSetProperty("blu" & I.ToString.Trim, 1, 70)
            Next
        Catch ex As Exception

        End Try
        ' Index 7 is the visibility property, set straight from the 0 or 1 argument. It comes
        ' after the Try, so it runs even when repositioning failed.
        AxShockwaveFlash1.TSetProperty("terry", 7, Vis1)
        AxShockwaveFlash1.TSetProperty("tobia", 7, Vis2)
        AxShockwaveFlash1.TSetProperty("lucilla", 7, Vis3)

    End Sub

    ''' <summary>
    ''' Picks one of the six orderings of rosse, gialle and blu with equal chance. Str1, Str2 and
    ''' Str3 therefore always name three different colours, and a builder's text never asks about
    ''' two groups of the same colour.
    ''' </summary>
    Private Sub RicavaStringhe()
        Select Case MioRandom.Next(6)
            Case 0 : Str1 = "rosse" : Str2 = "gialle" : Str3 = "blu"
            Case 1 : Str1 = "rosse" : Str2 = "blu" : Str3 = "gialle"
            Case 2 : Str1 = "gialle" : Str2 = "rosse" : Str3 = "blu"
            Case 3 : Str1 = "gialle" : Str2 = "blu" : Str3 = "rosse"
            Case 4 : Str1 = "blu" : Str2 = "gialle" : Str3 = "rosse"
            Case 5 : Str1 = "blu" : Str2 = "rosse" : Str3 = "gialle"
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Button3 is right when NumeroEsatto is 1, Button4 when it is 2, and Button5 when it is 3.
    ''' Each logs answers the same way as Button1 and Button2.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If NumeroEsatto = 1 Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "  "
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' Right only when NumeroEsatto is 2, so it matches the same answers as Button2.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If NumeroEsatto = 2 Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "  "
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' The only handler that accepts NumeroEsatto 3. None of the builders in CreaProblema sets that
    ''' value.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If NumeroEsatto = 3 Then
            Timer1.Stop()
            ArchivioPerStampa(QuantiEserciziCompletati, 0) &= sender.text & " "
            LabelConsegna.Text &= sender.text
            RispostaEsatta()
        Else
            ArchivioPerStampa(QuantiEserciziCompletati, 1) &= sender.text & "  "
            RispostaErrata()
        End If
    End Sub
End Class
