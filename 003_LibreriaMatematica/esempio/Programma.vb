Imports LibreriaMatematica
Imports LibreriaMatematica.ConvertiDaCifreInLettere

''' <summary>
''' Esempio: stampa un numero in lettere in ogni formato, un importo in euro, un esercizio per
''' ogni classe di generatori (domanda e risposta) e un'espressione.
''' </summary>
Module Programma

    Sub Main()
        Randomize()
        For Each Formato As EnumFormatoNumeroInLettere In [Enum].GetValues(GetType(EnumFormatoNumeroInLettere))
            Console.WriteLine("{0,-18} 1521 = {1}", Formato, NumeroInLettere(1521, Formato))
        Next
        Console.WriteLine("Euro               1250,75 = {0}", EuroInLettere(1250.75D, EnumFormatoNumeroInLettere.Capitalizzato))
        Console.WriteLine()
        Scrivi("Addizione", CreaAddizioniNumeriInteri.Addizioni99ConCambio())
        Scrivi("Sottrazione", CreaSottrazioniNumeriInteri.Sottrazioni999ConCambioUnita())
        Scrivi("Moltiplicazione", CreaMoltiplicazioniNumeriInteri.Moltiplicazione999CambioUnitaTrovaProdotto())
        Console.WriteLine()
        Dim Espr As New Espressione()
        Espr.Risultato = 7 : Espr.Livello = 4
        Dim Testo As String = Espr.CreaEspressione()
        Console.WriteLine("Espressione: {0}{1}", Testo, Espr.Risultato)
    End Sub

    Private Sub Scrivi(ByVal Tipo As String, ByVal DomandaRisposta As String)
        Dim Parti() As String = DomandaRisposta.Split("#"c)
        Console.WriteLine("{0,-16} {1,-22} risposta: {2}", Tipo, Parti(0), Parti(1))
    End Sub

End Module
