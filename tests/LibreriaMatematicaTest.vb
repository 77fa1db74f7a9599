Imports System.Data
Imports LibreriaMatematica
Imports LibreriaMatematica.ConvertiDaCifreInLettere
Imports Xunit

Public Class NumeriInLettereTest

    <Fact>
    Sub NumeroInLettereNeiCinqueFormati()
        ' Checks 1521 in each format: upper case, lower case, capital first letter, and two spaced
        ' forms that leave a space after the thousands word 'mille'.
        Assert.Equal("MILLECINQUECENTOVENTUNO", NumeroInLettere(1521, EnumFormatoNumeroInLettere.Maiuscolo))
        Assert.Equal("millecinquecentoventuno", NumeroInLettere(1521, EnumFormatoNumeroInLettere.Minuscolo))
        Assert.Equal("Millecinquecentoventuno", NumeroInLettere(1521, EnumFormatoNumeroInLettere.Capitalizzato))
        Assert.Equal("MILLE CINQUECENTOVENTUNO", NumeroInLettere(1521, EnumFormatoNumeroInLettere.SpaziatoMaiuscolo))
        Assert.Equal("mille cinquecentoventuno", NumeroInLettere(1521, EnumFormatoNumeroInLettere.SpaziatoMinuscolo))
    End Sub

    ''' <summary>
    ''' The cases cover zero, teens, and the dropped vowel before 'uno' and 'otto' in ventuno and
    ''' ventotto. They also cover hundreds, 'milleuno' joined without a space, the plural
    ''' duemilioni, and 'un' before miliardo.
    ''' </summary>
    <Theory>
    <InlineData(0, "zero")>
    <InlineData(18, "diciotto")>
    <InlineData(21, "ventuno")>
    <InlineData(28, "ventotto")>
    <InlineData(80, "ottanta")>
    <InlineData(118, "centodiciotto")>
    <InlineData(1001, "milleuno")>
    <InlineData(2000000, "duemilioni")>
    <InlineData(1000000000, "unmiliardo")>
    Sub NumeroInLettereElideETerzine(ByVal Numero As Integer, ByVal Atteso As String)
        Assert.Equal(Atteso, NumeroInLettere(Numero, EnumFormatoNumeroInLettere.Minuscolo))
    End Sub

    <Fact>
    Sub DecimaliDopoLaE()
        ' The decimals follow ' e ' as a number of their own: .5 reads cinque, and .05 keeps its
        ' leading zero as zerocinque.
        Assert.Equal("dodici e cinque", NumeroInLettere(12.5D, EnumFormatoNumeroInLettere.Minuscolo))
        Assert.Equal("dodici e zerocinque", NumeroInLettere(12.05D, EnumFormatoNumeroInLettere.Minuscolo))
    End Sub

    <Fact>
    Sub EuroConCentesimiEErroreOltreDueDecimali()
        ' The whole part is in words and the cents are two digits after '/': 12.5 gives /50 and
        ' 100 gives /00.
        Assert.Equal("Dodici/50", EuroInLettere(12.5D, EnumFormatoNumeroInLettere.Capitalizzato))
        Assert.Equal("CENTO/00", EuroInLettere(100D, EnumFormatoNumeroInLettere.Maiuscolo))
        ' New Decimal(12500, 0, 0, False, 3) is 12.500 with scale 3. Its zero third decimal is
        ' accepted and still gives /50, while 1.234 raises NotSupportedException.
        Assert.Equal("Dodici/50", EuroInLettere(New Decimal(12500, 0, 0, False, 3), EnumFormatoNumeroInLettere.Capitalizzato))
        Assert.Throws(Of NotSupportedException)(Function() EuroInLettere(1.234D, EnumFormatoNumeroInLettere.Minuscolo))
    End Sub

End Class

''' <summary>
''' Each theory asks Genera for many exercises from the method of CreaAddizioniNumeriInteri named by
''' Nome. Verifica, given the '+' sign, returns the numbers the test checks in N.
''' </summary>
Public Class AddizioniTest

    <Theory>
    <InlineData("Addizioni99SenzaCambio", 99, "")>
    <InlineData("Addizioni99ConCambio", 99, "0")>
    <InlineData("Addizioni999SenzaCambio", 999, "")>
    <InlineData("Addizioni999ConCambioUnita", 999, "0")>
    <InlineData("Addizioni999ConCambioDecine", 999, "1")>
    <InlineData("Addizioni999ConDueCambi", 999, "0,1")>
    <InlineData("Addizioni9999SenzaCambio", 9999, "")>
    <InlineData("Addizioni9999ConCambioUnita", 9999, "0")>
    <InlineData("Addizioni9999ConCambioDecine", 9999, "1")>
    <InlineData("Addizioni9999ConCambioCentinaia", 9999, "2")>
    <InlineData("Addizioni9999ConCambioUnitaCentinaia", 9999, "0,2")>
    <InlineData("Addizioni9999ConCambioUnitaDecine", 9999, "0,1")>
    <InlineData("Addizioni9999ConCambioDecineCentinaia", 9999, "1,2")>
    <InlineData("Addizioni9999TreCambi", 9999, "0,1,2")>
    Sub AddizioniConICambiDelNome(ByVal Nome As String, ByVal Massimo As Integer, ByVal CambiAttesi As String)
        ' Drawing is random, so each case gets 300 draws. The third number must stay within the
        ' bound in the name, and Cambi must give the columns the name lists: 0 units, 1 tens, 2
        ' hundreds.
        For Volta As Integer = 1 To 300
            Dim N() As Integer = Verifica(Genera(GetType(CreaAddizioniNumeriInteri), Nome), "+"c)
            Assert.InRange(N(2), 0, Massimo)
            ' An empty string is expected for the SenzaCambio methods. ConDueCambi on 999 must
            ' give exactly '0,1', with neither more nor fewer columns.
            Assert.Equal(CambiAttesi, Cambi(N(0), N(1), "+"c))
        Next
    End Sub

    ''' <summary>
    ''' The integers after Nome become the method's arguments: one maximum, or for the NumeroMassimo
    ''' methods 12 and 8, bounding the first and second number.
    ''' </summary>
    <Theory>
    <InlineData("TrovaSommaDueAddendi", 20)>
    <InlineData("TrovaSommaTreAddendi", 20)>
    <InlineData("TrovaPrimoAddendoTreAddendi", 20)>
    <InlineData("TrovaSecondoAddendoTreAddendi", 20)>
    <InlineData("TrovaTerzoAddendoTreAddendi", 20)>
    <InlineData("TrovaPrimoAddendoDueAddendi", 20)>
    <InlineData("TrovaSecondoAddendoDueAddendi", 20)>
    <InlineData("TrovaSommaAddendiNumeroMassimo", 12, 8)>
    <InlineData("TrovaPrimoAddendoNumeroMassimo", 12, 8)>
    <InlineData("TrovaSecondoAddendoNumeroMassimo", 12, 8)>
    Sub AddizioniEntroIlMassimo(ByVal Nome As String, ByVal ParamArray Massimi() As Integer)
        For Volta As Integer = 1 To 200
            Dim N() As Integer = Verifica(Genera(GetType(CreaAddizioniNumeriInteri), Nome, Massimi.Cast(Of Object).ToArray()), "+"c)
            ' N.Last is bounded by the sum of the maxima: 20 with one argument, and 12 + 8 = 20
            ' with two.
            Assert.InRange(N.Last, 0, Massimi.Sum())
            ' This is a single-line If, so both asserts run only when two maxima are given.
            If Massimi.Length = 2 Then Assert.InRange(N(0), 0, Massimi(0)) : Assert.InRange(N(1), 0, Massimi(1))
        Next
    End Sub

    ''' <summary>
    ''' PosizioneFissa is the index in N of the number that must not change. Argomenti go to the
    ''' method, and the first one bounds N(2).
    ''' </summary>
    <Theory>
    <InlineData("ComponiIlNumero", 1, 10)>
    <InlineData("ComponiIlNumeroNumeroMinimoPrimoAddendo", 0, 10, 4)>
    <InlineData("AggiungiSempreIdenticoNumeroTrovaSomma", 1, 20, 5)>
    <InlineData("AggiungiSempreIdenticoNumeroTrovaPrimoAddendo", 1, 20, 5)>
    <InlineData("AggiungiSempreIdenticoNumeroTrovaSecondoAddendo", 1, 20, 5)>
    <InlineData("TrovaSommaAggiungiSempreAdIdenticoNumero", 0, 20, 8)>
    <InlineData("TrovaSecondoAddendoAggiungiSempreAdIdenticoNumero", 0, 20, 8)>
    Sub AddizioniConUnNumeroFisso(ByVal Nome As String, ByVal PosizioneFissa As Integer, ByVal ParamArray Argomenti() As Integer)
        For Volta As Integer = 1 To 200
            Dim N() As Integer = Verifica(Genera(GetType(CreaAddizioniNumeriInteri), Nome, Argomenti.Cast(Of Object).ToArray()), "+"c)
            Assert.InRange(N(2), 0, Argomenti(0))
            ' With one argument, N(2) always equals it. For ComponiIlNumero with a minimum, N(2)
            ' equals the first argument and N(0) lies between the second and the first, here 4 to
            ' 10. Otherwise the second argument sits at PosizioneFissa: N(1) = 5 for the
            ' AggiungiSempreIdenticoNumero methods and N(0) = 8 for the AdIdenticoNumero ones.
            If Argomenti.Length = 1 Then
                Assert.Equal(Argomenti(0), N(2))
            ElseIf Nome.StartsWith("ComponiIlNumero") Then
                Assert.Equal(Argomenti(0), N(2)) : Assert.InRange(N(0), Argomenti(1), Argomenti(0))
            Else
                Assert.Equal(Argomenti(1), N(PosizioneFissa))
            End If
        Next
    End Sub

End Class

Public Class SottrazioniTest

    <Theory>
    <InlineData("Sottrazioni99SenzaCambio", 99, "")>
    <InlineData("Sottrazioni99ConCambio", 99, "0")>
    <InlineData("Sottrazioni999SenzaCambio", 999, "")>
    <InlineData("Sottrazioni999ConCambioUnita", 999, "0")>
    <InlineData("Sottrazioni999ConCambioDecine", 999, "1")>
    <InlineData("Sottrazioni999ConDueCambi", 999, "0,1")>
    <InlineData("sottrazioni9999SenzaCambio", 9999, "")>
    <InlineData("sottrazioni9999ConCambioUnita", 9999, "0")>
    <InlineData("sottrazioni9999ConCambioDecine", 9999, "1")>
    <InlineData("sottrazioni9999ConCambioCentinaia", 9999, "2")>
    <InlineData("sottrazioni9999ConCambioUnitaCentinaia", 9999, "0,2")>
    <InlineData("sottrazioni9999ConCambioUnitaDecine", 9999, "0,1")>
    <InlineData("sottrazioni9999ConCambioDecineCentinaia", 9999, "1,2")>
    <InlineData("sottrazioni9999TreCambi", 9999, "0,1,2")>
    Sub SottrazioniConIPrestitiDelNome(ByVal Nome As String, ByVal Massimo As Integer, ByVal CambiAttesi As String)
        ' Here the bound is on N(0), and Cambi with '-' must give the columns the name lists,
        ' numbered as for additions.
        For Volta As Integer = 1 To 300
            Dim N() As Integer = Verifica(Genera(GetType(CreaSottrazioniNumeriInteri), Nome), "-"c)
            Assert.InRange(N(0), 0, Massimo)
            Assert.Equal(CambiAttesi, Cambi(N(0), N(1), "-"c))
        Next
    End Sub

    <Theory>
    <InlineData("Sottrazioni99Minuendo0TrovaResto", "0")>
    <InlineData("Sottrazioni999Minuendo0UnitaTrovaResto", "0")>
    <InlineData("Sottrazioni999Minuendo0DecineTrovaResto", "1")>
    <InlineData("Sottrazioni999Minuendo0DecineUnitaTrovaResto", "0,1")>
    <InlineData("Sottrazioni9999Minuendo0UnitaTrovaResto", "0")>
    <InlineData("Sottrazioni9999Minuendo0DecineTrovaResto", "1")>
    <InlineData("Sottrazioni9999Minuendo0CentinaiaTrovaResto", "2")>
    <InlineData("Sottrazioni9999Minuendo0DecineUnitaTrovaResto", "0,1")>
    <InlineData("Sottrazioni9999Minuendo0CentinaiaUnitaTrovaResto", "0,2")>
    <InlineData("Sottrazioni9999Minuendo0CentinaiaDecineTrovaResto", "1,2")>
    <InlineData("Sottrazioni9999Minuendo0CentinaiaDecineUnitaTrovaResto", "0,1,2")>
    Sub MinuendoConGliZeriDelNome(ByVal Nome As String, ByVal Zeri As String)
        ' 9999 is tested before 999 because '9999' also contains '999'. A 9999 name gives 4
        ' digits, a 999 name 3, and any other 2.
        Dim Cifre As Integer = If(Nome.Contains("9999"), 4, If(Nome.Contains("999"), 3, 2))
        For Volta As Integer = 1 To 300
            Dim N() As Integer = Verifica(Genera(GetType(CreaSottrazioniNumeriInteri), Nome), "-"c)
            Dim Minuendo As String = N(0).ToString
            Assert.Equal(Cifre, Minuendo.Length)
            ' Positions count from the right, with 0 for units. A minuend of 4030 has zeros at 0
            ' and 2, giving '0,2', as the CentinaiaUnita name asks.
            Dim Posizioni = Enumerable.Range(0, Cifre).Where(Function(P) Minuendo(Cifre - 1 - P) = "0"c)
            Assert.Equal(Zeri, String.Join(",", Posizioni))
            ' The third number lies between 1 and N(0), so it is never zero nor more than the
            ' minuend.
            Assert.InRange(N(2), 1, N(0))
        Next
    End Sub

    ''' <summary>
    ''' PosizioneFissa -1 means nothing is fixed; otherwise N(PosizioneFissa) must equal
    ''' ValoreFisso. That is 5 at N(1) for TogliSempreIdenticoNumero and 15 at N(0) for
    ''' TogliSempreDaIdenticoNumero. The first argument bounds N(0), and for the SottraendoMassimo
    ''' methods the second, 9, bounds N(1).
    ''' </summary>
    <Theory>
    <InlineData("TrovaResto", -1, 0, 20)>
    <InlineData("TrovaSottraendo", -1, 0, 20)>
    <InlineData("TrovaMinuendo", -1, 0, 20)>
    <InlineData("TogliSempreIdenticoNumeroTrovaResto", 1, 5, 20, 5)>
    <InlineData("TogliSempreIdenticoNumeroTrovaSottraendo", 1, 5, 20, 5)>
    <InlineData("TogliSempreIdenticoNumeroTrovaMinuendo", 1, 5, 20, 5)>
    <InlineData("TogliSempreDaIdenticoNumeroTrovaResto", 0, 15, 15)>
    <InlineData("TogliSempreDaIdenticoNumeroTrovaSottraendo", 0, 15, 15)>
    <InlineData("TrovaRestoSottraendoMassimo", -1, 0, 50, 9)>
    <InlineData("TrovaSottraendoSottraendoMassimo", -1, 0, 50, 9)>
    <InlineData("TrovaMinuendoSottraendoMassimo", -1, 0, 50, 9)>
    Sub SottrazioniEntroIlMassimo(ByVal Nome As String, ByVal PosizioneFissa As Integer, ByVal ValoreFisso As Integer, ByVal ParamArray Argomenti() As Integer)
        For Volta As Integer = 1 To 200
            Dim N() As Integer = Verifica(Genera(GetType(CreaSottrazioniNumeriInteri), Nome, Argomenti.Cast(Of Object).ToArray()), "-"c)
            Assert.InRange(N(0), 0, Argomenti(0))
            ' Keeping N(2) from 0 to N(0) means the result never goes negative or above the first
            ' number.
            Assert.InRange(N(2), 0, N(0))
            If PosizioneFissa >= 0 Then Assert.Equal(ValoreFisso, N(PosizioneFissa))
            If Nome.EndsWith("SottraendoMassimo") Then Assert.InRange(N(1), 0, Argomenti(1))
        Next
    End Sub

End Class

Public Class MoltiplicazioniTest

    <Theory>
    <InlineData("Moltiplicazione99SenzaCambioTrovaProdotto", 2, "")>
    <InlineData("Moltiplicazione99SenzaCambioTrovaSecondoTermine", 2, "")>
    <InlineData("Moltiplicazione99ConCambioTrovaProdotto", 2, "0")>
    <InlineData("Moltiplicazione999SenzaCambioTrovaProdotto", 3, "")>
    <InlineData("Moltiplicazione999CambioUnitaTrovaProdotto", 3, "0")>
    <InlineData("Moltiplicazione999CambioDecineTrovaProdotto", 3, "1")>
    <InlineData("Moltiplicazione999SenzaCambioUnitaDecineTrovaProdotto", 3, "0,1")>
    Sub MoltiplicazioniConICambiDelNome(ByVal Nome As String, ByVal Cifre As Integer, ByVal CambiAttesi As String)
        ' The first number and the product both have Cifre digits, and the second factor is one
        ' digit from 2 to 9. Cambi with 'x' must give the columns the name lists.
        For Volta As Integer = 1 To 300
            Dim N() As Integer = Verifica(Genera(GetType(CreaMoltiplicazioniNumeriInteri), Nome), "x"c)
            Assert.Equal(Cifre, N(0).ToString.Length)
            Assert.Equal(Cifre, N(2).ToString.Length)
            Assert.InRange(N(1), 2, 9)
            Assert.Equal(CambiAttesi, Cambi(N(0), N(1), "x"c))
        Next
    End Sub

    <Theory>
    <InlineData("CreaTabellinaTrovaProdotto")>
    <InlineData("CreaTabellinaTrovaPrimoTermine")>
    <InlineData("CreaTabellinaTrovaSecondoTermine")>
    Sub TabellineSoloConIFattoriScelti(ByVal Nome As String)
        ' First factors 3 and 7, second factors 0, 4 and 10.
        Dim Scelte() As Object = Enumerable.Range(0, 22).Select(Function(I) CObj(I = 3 Or I = 7 Or I = 11 Or I = 15 Or I = 21)).ToArray()
        For Volta As Integer = 1 To 200
            Dim N() As Integer = Verifica(Genera(GetType(CreaMoltiplicazioniNumeriInteri), Nome, Scelte), "x"c)
            ' Over 200 draws, no factor outside the chosen ones may appear.
            Assert.Contains(N(0), {3, 7})
            Assert.Contains(N(1), {0, 4, 10})
        Next
    End Sub

End Class

Public Class EspressioneTest

    ''' <summary>
    ''' Computes a shown expression's value with DataTable.Compute after CorreggiEspressione
    ''' rewrites it. As the last test shows, the brackets become round and the '=' is dropped.
    ''' </summary>
    Private Shared Function Valore(ByVal Espr As Espressione, ByVal Testo As String) As Double
        Return CDbl(New DataTable().Compute(Espr.CorreggiEspressione(Testo), ""))
    End Function

    <Fact>
    Sub NuovaEspressioneMostraUnEspressioneCheValeRisultato()
        Using Espr As New Espressione()
            ' Livello sets the number of operators, 3 here. The expression is shown in the
            ' control's first child and must be worth 12.
            Espr.Risultato = 12 : Espr.Livello = 3
            Espr.NuovaEspressione()
            Dim Testo As String = Espr.Controls(0).Text
            Assert.EndsWith(" = ", Testo)
            Assert.Equal(3, Testo.Count(Function(C) "+-*/".Contains(C)))
            Assert.Equal(12.0, Valore(Espr, Testo))
        End Using
    End Sub

    <Fact>
    Sub CreaEspressioneValeSempreRisultatoConLeParentesiGiuste()
        Using Espr As New Espressione()
            For Volta As Integer = 1 To 400
                ' Risultato cycles from 2 to 41 and Livello from 2 to 6, both starting at 3. Every
                ' expression must evaluate exactly to Risultato, which also checks that the
                ' brackets give the intended order.
                Espr.Risultato = 2 + Volta Mod 40 : Espr.Livello = 2 + Volta Mod 5
                Dim Testo As String = Espr.CreaEspressione()
                Assert.Equal(CDbl(Espr.Risultato), Valore(Espr, Testo))
            Next
        End Using
    End Sub

    <Fact>
    Sub LivelloAltoConPiuDiTrentaParentesi()
        Using Espr As New Espressione()
            Dim Coppie As Integer = 0
            ' Tries until one expression holds at least 16 pairs, more than the old 30 slots.
            For Volta As Integer = 1 To 200
                Espr.Risultato = 30 : Espr.Livello = 30
                Dim Testo As String = Espr.CreaEspressione()
                ' Counts opening round, square and curly brackets and keeps the largest count
                ' seen. Every expression on the way must still equal 30.
                Coppie = Math.Max(Coppie, Testo.Count(Function(C) "([{".Contains(C)))
                Assert.Equal(30.0, Valore(Espr, Testo))
                If Coppie >= 16 Then Exit For
            Next
            ' Fails only if none of the 200 expressions reached 16.
            Assert.InRange(Coppie, 16, 60)
        End Using
    End Sub

    <Fact>
    Sub ParentesiTondeQuadreEGraffeDallInterno()
        Using Espr As New Espressione()
            ' Nested round brackets are renamed from the inside out: the innermost stays round,
            ' the next becomes square, and the outermost curly.
            Assert.Equal("10-{2*[9-(1+2)]}", Espr.InserisciParentesiEsatte("10-(2*(9-(1+2)))"))
            ' Here the square brackets go back to round, the whole is wrapped in round ones, and
            ' the '=' is removed while its spaces stay.
            Assert.Equal("((2+3)*4  )", Espr.CorreggiEspressione("[2+3]*4 = "))
        End Using
    End Sub

End Class
