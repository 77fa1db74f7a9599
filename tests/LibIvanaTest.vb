Imports System.IO
Imports LibIvana
Imports Xunit

Public Class CtrlEsattiErratiVerticaleTest

    ''' <summary>
    ''' Saves a 4 by 4 PNG in the temp folder with only pixel (0, 0) set to Colore, the one pixel
    ''' the tests read. The colour's name in the file name keeps the green and red files apart.
    ''' </summary>
    Private Shared Function Immagine(ByVal Colore As Color) As String
        Dim Percorso As String = Path.Combine(Path.GetTempPath(), "faccia" & Colore.Name & ".png")
        Using Disegno As New Bitmap(4, 4)
            Disegno.SetPixel(0, 0, Colore)
            Disegno.Save(Percorso, Imaging.ImageFormat.Png)
        End Using
        Return Percorso
    End Function

    <Fact>
    Sub ContaMostraLaFacciaEAzzera()
        Using Punteggio As New ctrlEsattiErratiVerticale
            Dim Faccia = Trova(Of PictureBox)(Punteggio, "PictureBoxFaccia")
            ' Reads the label texts in tab order at each call, so each assert sees them as they
            ' are at that moment.
            Dim Testi = Function() Punteggio.Controls.OfType(Of Label).OrderBy(Function(L) L.TabIndex).Select(Function(L) L.Text).ToArray()
            Punteggio.StringaEsatti = "Giusti" : Punteggio.StringaErrati = "Sbagliati"
            Punteggio.ImpostaImmagini(Immagine(Color.Green), Immagine(Color.Red))
            ' The face follows the latest answer, green then red, while the counts add up to 2 and
            ' 1.
            Punteggio.Esatto() : Punteggio.Esatto()
            Assert.Equal(Color.Green.ToArgb, CType(Faccia.Image, Bitmap).GetPixel(0, 0).ToArgb)
            Punteggio.Errato()
            Assert.Equal(Color.Red.ToArgb, CType(Faccia.Image, Bitmap).GetPixel(0, 0).ToArgb)
            Assert.Equal({"Giusti", "2", "Sbagliati", "1"}, Testi())
            Assert.Equal(2, Punteggio.QuantiEsatti) : Assert.Equal(1, Punteggio.QuantiErrati)
            Punteggio.NessunaFaccia()
            Assert.Null(Faccia.Image)
            ' After NessunaFaccia and one more wrong answer, Azzera still leaves no face and sets
            ' the labels and counts back to zero.
            Punteggio.Errato() : Punteggio.Azzera()
            Assert.Null(Faccia.Image)
            Assert.Equal({"Giusti", "0", "Sbagliati", "0"}, Testi())
            Assert.Equal(0, Punteggio.QuantiEsatti + Punteggio.QuantiErrati)
        End Using
    End Sub

    <Fact>
    Sub SenzaImmaginiNessunaFaccia()
        Using Punteggio As New ctrlEsattiErratiVerticale
            ' Empty paths mean no images, and a right answer then leaves the face empty.
            Punteggio.ImpostaImmagini("", "")
            Punteggio.Esatto()
            Assert.Null(Trova(Of PictureBox)(Punteggio, "PictureBoxFaccia").Image)
        End Using
    End Sub

End Class

Public Class ClsOO_TestoTest

    ''' <summary>
    ''' The window that shows the visible document, and its page.
    ''' </summary>
    Friend Shared Function PaginaAperta() As RichTextBox
        ' Lets the redraw queued by Aggiorna run first, so the page shows every write made so far.
        Application.DoEvents()
        ' Once the document is closed no such form is left, and Nothing comes back.
        Dim Finestra As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Text.EndsWith("OpenOffice Writer"))
        Return If(Finestra Is Nothing, Nothing, Trova(Of RichTextBox)(Finestra, "Pagina"))
    End Function

    <Fact>
    Sub DataTitoloEParagrafiInOrdineConIlLoroAllineamento()
        Assert.True(clsOO_Testo.ControllaPresenzaOpenOffice())
        clsOO_Testo.CreaNuovoDocumento()
        clsOO_Testo.InserisciData()
        clsOO_Testo.InserisciTitolo("Pari e dispari")
        clsOO_Testo.ScriviTesto("Esatti: 2", 0)
        clsOO_Testo.ScriviTesto("a destra", 1)
        ' A new cursor starts at the top of the text. CursoreInFondo moves it to the end, so the
        ' last text still follows the others.
        clsOO_Testo.Crea_OggCursoreTesto()
        clsOO_Testo.CursoreInFondo()
        clsOO_Testo.ScriviTesto("in fondo", 0)
        Dim Pagina As RichTextBox = PaginaAperta()
        ' The empty last line is the paragraph opened after the last text.
        Assert.Equal({Format(Date.Today, "dd/MM/yyyy"), "Pari e dispari", "Esatti: 2", "a destra", "in fondo", ""}, Pagina.Lines)
        Dim Allineamenti As New List(Of HorizontalAlignment)
        For Riga As Integer = 0 To 4
            Pagina.Select(Pagina.GetFirstCharIndexFromLine(Riga), 1)
            Allineamenti.Add(Pagina.SelectionAlignment)
        Next
        ' ParaAdjust 3 shows as centred and 1 as right: the title is centred, 'a destra' is right
        ' and the rest are left.
        Assert.Equal({HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Left, HorizontalAlignment.Right, HorizontalAlignment.Left}, Allineamenti.ToArray())
        clsOO_Testo.ChiudiDocumento()
        Assert.Null(PaginaAperta())
    End Sub

End Class
