''' <summary>
''' Each public function returns one String of the form "question#answer". The question shows
''' underscores where the unknown number goes, and the answer is the complete equation. Numbers,
''' spaces, "+", "=" and "_" never contain "#", so splitting on it always gives exactly two parts.
''' </summary>
Public Class CreaAddizioniNumeriInteri

    ''' <summary>
    ''' These fields are shared by every call. Each public function assigns every field it formats
    ''' before building its strings, so values from an earlier exercise never reach the output.
    ''' TerzoAddendo is read only by the three-addend functions, right after CreaAddizioneTreAddendi
    ''' sets it.
    ''' </summary>
    Shared Somma As Integer = 0
    Shared PrimoAddendo As Integer = 0
    Shared SecondoAddendo As Integer = 0
    Shared TerzoAddendo As Integer = 0

    ''' <summary>
    ''' Returns one underscore for each character of NumeroMassimo written in decimal. For example,
    ''' 99 gives "__", 1000 gives "____" and 0 gives "_"; a negative value also counts its minus
    ''' sign. The width follows the upper bound, not the hidden value, so the blank is the same
    ''' length for every exercise of a kind.
    ''' </summary>
    Private Shared Function Lineette(ByVal NumeroMassimo As Integer) As String

        Dim Cifre = NumeroMassimo.ToString.Trim.Length
        Dim Linee As String = ""

        For i = 1 To Cifre
            Linee &= "_"
        Next

        Return Linee

    End Function

    ''' <summary>
    ''' Fills Somma, PrimoAddendo and SecondoAddendo so that the two addends add up exactly to
    ''' Somma, and all three lie between 0 and NumeroMassimo.
    ''' </summary>
    Private Shared Sub CreaAddizioneDueAddendi(ByVal NumeroMassimo As Integer)

        ' Rnd returns a value from 0 up to but not including 1, so Int(Rnd() * (n + 1)) is a whole
        ' number from 0 to n inclusive. PrimoAddendo is drawn within the sum, so SecondoAddendo is
        ' never negative. Example: with NumeroMassimo 20, Somma 13 and PrimoAddendo 5 give
        ' SecondoAddendo 8.
        Somma = Int(Rnd() * (NumeroMassimo + 1))
        PrimoAddendo = Int(Rnd() * (Somma + 1))
        SecondoAddendo = Somma - PrimoAddendo

    End Sub

    ''' <summary>
    ''' Fills all four fields so that the three addends add up exactly to Somma, which lies between
    ''' 0 and NumeroMassimo.
    ''' </summary>
    Private Shared Sub CreaAddizioneTreAddendi(ByVal NumeroMassimo As Integer)

        Somma = Int(Rnd() * (NumeroMassimo + 1))
        PrimoAddendo = Int(Rnd() * (Somma + 1))
        ' There is no + 1 here, so SecondoAddendo ranges from 0 to Somma - PrimoAddendo - 1, and
        ' is 0 when PrimoAddendo already equals Somma. TerzoAddendo takes the rest, so it is never
        ' negative and is at least 1 unless PrimoAddendo took the whole sum. Example: Somma 10 and
        ' PrimoAddendo 4 allow SecondoAddendo 0..5; drawing 3 leaves TerzoAddendo 3.
        SecondoAddendo = Int(Rnd() * (Somma - PrimoAddendo))
        TerzoAddendo = Somma - (PrimoAddendo + SecondoAddendo)

    End Sub

    'Addizioni semplici ****************************************************************************************

    Public Shared Function TrovaSommaDueAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneDueAddendi(NumeroMassimo)

        ' The pattern groups digits in threes with literal spaces, so 1234 reads "1 234". Trim
        ' removes the spaces that the unused groups leave in front of shorter numbers. The same
        ' pattern and Trim are used for every number in this class.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimo)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        ' The question and the full equation are joined by "#", so the two halves can be separated
        ' again by splitting on it.
        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaSommaTreAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneTreAddendi(NumeroMassimo)

        ' All three addends are written out even when one is 0. This happens when PrimoAddendo
        ' equals Somma or when the draw for SecondoAddendo gives 0.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(TerzoAddendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimo)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(TerzoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaPrimoAddendoTreAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneTreAddendi(NumeroMassimo)

        ' The blank replaces PrimoAddendo. Its width is the digit count of NumeroMassimo, which is
        ' never smaller than the digit count of any addend, because no addend exceeds Somma and
        ' Somma never exceeds NumeroMassimo.
        Dim Domanda As String = Lineette(NumeroMassimo) & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(TerzoAddendo, "### ### ##0").Trim & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(TerzoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaSecondoAddendoTreAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneTreAddendi(NumeroMassimo)

        ' Same draw as TrovaPrimoAddendoTreAddendi, with the blank in the middle position.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(NumeroMassimo) & " + "
        Domanda &= Format(TerzoAddendo, "### ### ##0").Trim & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(TerzoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaTerzoAddendoTreAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneTreAddendi(NumeroMassimo)

        ' Same draw again; here the third addend is hidden and the sum is shown.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(NumeroMassimo) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(TerzoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaPrimoAddendoDueAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneDueAddendi(NumeroMassimo)

        ' The blank stands for PrimoAddendo; SecondoAddendo and Somma are shown, so the answer is
        ' their difference.
        Dim Domanda As String = Lineette(NumeroMassimo) & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Domanda &= Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function TrovaSecondoAddendoDueAddendi(ByVal NumeroMassimo As Integer) As String
        'la funzione necessita del parametro "NumeroMassimo" dato che non ha una dichiarazione fissa e a seconda
        'del valore di questo verra determinata la grandezza dei numeri da trovare.

        CreaAddizioneDueAddendi(NumeroMassimo)

        ' The blank stands for SecondoAddendo, which equals Somma - PrimoAddendo and is never
        ' negative.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + " & Lineette(NumeroMassimo) & " = "
        Domanda &= Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni semplici con numeri minimi ***********************************************************************************

    Public Shared Function ComponiIlNumero(ByVal NumeroDaComporre As Integer) As String
        'Il parametro NumeroDaComporre serve a definire il numero massimo della costruzione dell'addizione.

        'La somma sara il numeroDaComporre.
        Somma = NumeroDaComporre
        'Il primo addendo sara un numero casuale entro il numeroDaComporre.
        PrimoAddendo = Int(Rnd() * (NumeroDaComporre + 1))
        'Il secondo addendo verra calcolato.
        SecondoAddendo = Somma - PrimoAddendo

        ' Somma is fixed to NumeroDaComporre and PrimoAddendo ranges over 0..NumeroDaComporre, so
        ' the missing addend is never negative. Example: with 10, PrimoAddendo 3 gives "3 + __ =
        ' 10#3 + 7 = 10". The blank width follows Somma, which always has at least as many digits
        ' as the missing addend.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(Somma) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' PrimoAddendo is drawn from NumeroMinimoPrimoAddendo to NumeroDaComporre inclusive. With 10
    ''' and 4 it is 4..10, so SecondoAddendo is 0..6. NumeroMinimoPrimoAddendo must not exceed
    ''' NumeroDaComporre: with 10 and 12, PrimoAddendo comes out 11 or 12 and SecondoAddendo becomes
    ''' negative.
    ''' </summary>
    Public Shared Function ComponiIlNumeroNumeroMinimoPrimoAddendo(ByVal NumeroDaComporre As Integer, _
                                                                   ByVal NumeroMinimoPrimoAddendo As Integer) As String
        'Il parametro NumeroDaComporre serve a definire il numero massimo della costruzione dell'addizione.

        'La somma sara il numeroDaComporre.
        Somma = NumeroDaComporre
        'Il primo addendo sara un numero casuale entro il numeroDaComporre.
        PrimoAddendo = Int(Rnd() * (NumeroDaComporre - NumeroMinimoPrimoAddendo + 1) + NumeroMinimoPrimoAddendo)
        'Il secondo addendo verra calcolato.
        SecondoAddendo = Somma - PrimoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(Somma) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' The two addends are drawn independently, each from 0 to its own maximum, and Somma is
    ''' computed from them. With maximums 30 and 30, Somma ranges from 0 to 60, so here the sum is
    ''' bounded only by the two maximums together.
    ''' </summary>
    Public Shared Function TrovaSommaAddendiNumeroMassimo(ByVal NumeroMassimoPrimoAddendo As Integer, _
                                                       ByVal NumeroMassimoSecondoAddendo As Integer) As String

        'Creare addizioni con numero massimo fisso, ad esempio 30.
        PrimoAddendo = Int(Rnd() * (NumeroMassimoPrimoAddendo + 1))
        SecondoAddendo = Int(Rnd() * (NumeroMassimoSecondoAddendo + 1))
        Somma = PrimoAddendo + SecondoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        ' The blank width is the digit count of NumeroMassimoPrimoAddendo + 10. For example, 30
        ' gives 40 and two underscores, while 95 gives 105 and three.
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimoPrimoAddendo + 10)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Same independent draw as TrovaSommaAddendiNumeroMassimo. Here PrimoAddendo is hidden, and
    ''' its blank is as wide as NumeroMassimoPrimoAddendo, the largest value it can take.
    ''' </summary>
    Public Shared Function TrovaPrimoAddendoNumeroMassimo(ByVal NumeroMassimoPrimoAddendo As Integer, _
                                                          ByVal NumeroMassimoSecondoAddendo As Integer) As String

        'Creare addizioni con numero massimo fisso, ad esempio 30.
        PrimoAddendo = Int(Rnd() * (NumeroMassimoPrimoAddendo + 1))
        SecondoAddendo = Int(Rnd() * (NumeroMassimoSecondoAddendo + 1))
        Somma = PrimoAddendo + SecondoAddendo

        Dim Domanda As String = Lineette(NumeroMassimoPrimoAddendo) & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Same independent draw, with SecondoAddendo hidden and both PrimoAddendo and Somma shown.
    ''' </summary>
    Public Shared Function TrovaSecondoAddendoNumeroMassimo(ByVal NumeroMassimoPrimoAddendo As Integer, _
                                                          ByVal NumeroMassimoSecondoAddendo As Integer) As String

        'Creare addizioni con numero massimo fisso, ad esempio 30.
        PrimoAddendo = Int(Rnd() * (NumeroMassimoPrimoAddendo + 1))
        SecondoAddendo = Int(Rnd() * (NumeroMassimoSecondoAddendo + 1))
        Somma = PrimoAddendo + SecondoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(NumeroMassimoPrimoAddendo) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni di uno stesso numero ***************************************************************************************

    Public Shared Function AggiungiSempreIdenticoNumeroTrovaSomma(ByVal NumeroMassimo As Integer, _
                                                           ByVal NumeroDaAggiungere As Integer) As String

        ' Somma is drawn from NumeroDaAggiungere to NumeroMassimo inclusive, so PrimoAddendo is
        ' never negative. Example: NumeroMassimo 20 and NumeroDaAggiungere 5 give Somma 5..20 and
        ' PrimoAddendo 0..15; Somma 12 gives "7 + 5 = __". NumeroDaAggiungere must not exceed
        ' NumeroMassimo: with 3 and 5, PrimoAddendo can come out -1.
        Somma = Int(Rnd() * (NumeroMassimo - NumeroDaAggiungere + 1)) + (NumeroDaAggiungere)
        ' SecondoAddendo is set before PrimoAddendo because PrimoAddendo is derived from it.
        SecondoAddendo = NumeroDaAggiungere
        PrimoAddendo = Somma - SecondoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimo)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Same draw as AggiungiSempreIdenticoNumeroTrovaSomma. PrimoAddendo is hidden and the fixed
    ''' number stays visible as the second addend.
    ''' </summary>
    Public Shared Function AggiungiSempreIdenticoNumeroTrovaPrimoAddendo(ByVal NumeroMassimo As Integer, _
                                                           ByVal NumeroDaAggiungere As Integer) As String

        Somma = Int(Rnd() * (NumeroMassimo - NumeroDaAggiungere + 1)) + (NumeroDaAggiungere)
        SecondoAddendo = NumeroDaAggiungere
        PrimoAddendo = Somma - SecondoAddendo

        Dim Domanda As String = Lineette(NumeroMassimo) & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Here the fixed number itself is the blank, so every exercise built with the same
    ''' NumeroDaAggiungere has the same answer in that position.
    ''' </summary>
    Public Shared Function AggiungiSempreIdenticoNumeroTrovaSecondoAddendo(ByVal NumeroMassimo As Integer, _
                                                           ByVal NumeroDaAggiungere As Integer) As String

        Somma = Int(Rnd() * (NumeroMassimo - NumeroDaAggiungere + 1)) + (NumeroDaAggiungere)
        SecondoAddendo = NumeroDaAggiungere
        PrimoAddendo = Somma - SecondoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(NumeroMassimo) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Mirror of the functions above: the fixed number is the first addend, and SecondoAddendo
    ''' ranges from 0 to NumeroMassimo - NumeroAlQualeAggiungere. Example: 20 and 8 give Somma 8..20
    ''' and SecondoAddendo 0..12. NumeroAlQualeAggiungere must not exceed NumeroMassimo, otherwise
    ''' SecondoAddendo can be negative.
    ''' </summary>
    Public Shared Function TrovaSommaAggiungiSempreAdIdenticoNumero(ByVal NumeroMassimo As Integer, _
                                                       ByVal NumeroAlQualeAggiungere As Integer) As String

        Somma = Int(Rnd() * (NumeroMassimo - NumeroAlQualeAggiungere + 1)) + (NumeroAlQualeAggiungere)
        PrimoAddendo = NumeroAlQualeAggiungere
        SecondoAddendo = Somma - PrimoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimo)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    ''' <summary>
    ''' Same draw as TrovaSommaAggiungiSempreAdIdenticoNumero, with SecondoAddendo hidden.
    ''' </summary>
    Public Shared Function TrovaSecondoAddendoAggiungiSempreAdIdenticoNumero(ByVal NumeroMassimo As Integer, _
                                                       ByVal NumeroAlQualeAggiungere As Integer) As String

        Somma = Int(Rnd() * (NumeroMassimo - NumeroAlQualeAggiungere + 1)) + (NumeroAlQualeAggiungere)
        PrimoAddendo = NumeroAlQualeAggiungere
        SecondoAddendo = Somma - PrimoAddendo

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Lineette(NumeroMassimo) & " = " & Format(Somma, "### ### ##0").Trim

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni senza cambio *********************************************************************************************

    Public Shared Function Addizioni99SenzaCambio()
        'Sommare due addendi senza cambio per ottenere un risultato massimo di 99.
        Dim NumeroSenzaCambio As Integer
        ' The addends are built digit by digit. For each column a total is drawn, the first digit
        ' is taken from 0 to that total, and the second digit gets the rest, so the two digits add
        ' up exactly to the column total and neither is negative. Every total here is at most 9,
        ' so no column carries. There is no As clause, so the declared return type is Object, but
        ' the value returned is always a String.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        ' Example: tens total 5 split 2 + 3 and units total 7 split 4 + 3 give 24 + 33 = 57.
        ' Because the tens total is at least 2, Somma always lies between 20 and 99.
        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        'NumeroSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        'NumeroConCambio è un numero da 0 a 9.
        NumeroConCambio = Int(Rnd() * 10)
        'NumeroPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambio + 1))
        'NumeroSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio

        'compongo la Somma.
        Somma = NumeroSenzaCambio * 10 + NumeroConCambio

        'compongo il Primo Addendo.
        PrimoAddendo = NumeroPrimoAddendoSenzaCambio * 10 + NumeroPrimoAddendoConCambio

        'compongo il Secondo Addendo.
        SecondoAddendo = NumeroSecondoAddendoSenzaCambio * 10 + NumeroSecondoAddendoConCambio

        'costruisco successivamente Domanda e Risposta.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        ' Lineette(99) always gives two underscores, which matches the largest possible Somma.
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(99)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni con cambio *********************************************************************************************

    Public Shared Function Addizioni99ConCambio()
        'Sommare due addendi con cambio per ottenere un risultato massimo di 99.
        Dim NumeroSenzaCambio As Integer
        ' The units total is 10..18, which forces a carry. Somma is built as tens total × 10 +
        ' units total, so the carry is already included. The tens total of 2..8 keeps Somma
        ' between 30 and 98. Example: units 13 = 6 + 7 and tens 4 = 1 + 3 give 16 + 37 = 53 = 4 ×
        ' 10 + 13.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        'NumeroConCambio è un numero da 10 a 18, per creare il cambio sarà mandatorio che sia maggiore di 9.
        NumeroConCambio = Int(Rnd() * 9) + 10
        'Affinchè la Somma riesca a dare un cambio, lo deve dare amche almeno uno degli Addendi.
        'Quindi NumeroPrimoAddendoConCambio deve essere scelto in maniera random tra 0 e NumeroConCambio.
        NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
        'NumeroSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio

        'Se almeno uno degli addendi è maggiore di 9, deve allora essere generato di nuovo NumeroPrimoAddendoConCambio,
        'fino a che entrambi non siano di una sola cifra.
        While NumeroPrimoAddendoConCambio > 9 Or NumeroSecondoAddendoConCambio > 9
            ' Redraws until both units digits are single digits. The first digit comes from 0 to
            ' total - 1, so the second digit is always at least 1. When the loop ends, both digits
            ' lie between total - 9 and 9. Of the total possible draws, 19 - total are accepted: a
            ' total of 10 accepts 9 out of 10, while 18 accepts only 9 + 9, one chance in 18, so
            ' the loop runs about 18 times on average.
            NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
            NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        End While

        'NumeroSenzaCambio è un numero da 2 a 8 (compresi)
        NumeroSenzaCambio = Int(Rnd() * 7) + 2
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        'compongo la Somma.
        Somma = NumeroSenzaCambio * 10 + NumeroConCambio

        'compongo il Primo Addendo.
        PrimoAddendo = NumeroPrimoAddendoSenzaCambio * 10 + NumeroPrimoAddendoConCambio

        'compongo il Secondo Addendo.
        SecondoAddendo = NumeroSecondoAddendoSenzaCambio * 10 + NumeroSecondoAddendoConCambio

        'costruisco successivamente Domanda e Risposta.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(99)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni con cambio unità, decine e doppio cambio ********************************************************************

    Public Shared Function Addizioni999SenzaCambio()
        'Sommare due addendi senza cambio per ottenere un risultato massimo di 999.
        Dim NumeroSenzaCambio As Integer
        ' Three columns, each drawn and split without carry: hundreds total 2..9, tens and units
        ' totals 0..9, so Somma lies between 200 and 999. Example: hundreds 3 = 1 + 2, tens 4 = 4
        ' + 0 and units 8 = 5 + 3 give 145 + 203 = 348.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        'NumeroSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        ' Tens column: the total is at most 9, so nothing carries into the hundreds.
        NumeroConCambio = Int(Rnd() * 10)
        NumeroPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambio + 1))
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio

        Dim NumeroSenzaSenzaCambio As Integer
        Dim NumeroPrimoAddendoSenzaSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaSenzaCambio As Integer

        ' NumeroSenzaSenzaCambio and its split form the units digit in this function; they are
        ' multiplied by 1 when Somma and the addends are composed.
        NumeroSenzaSenzaCambio = Int(Rnd() * 10)
        NumeroPrimoAddendoSenzaSenzaCambio = Int(Rnd() * (NumeroSenzaSenzaCambio + 1))
        NumeroSecondoAddendoSenzaSenzaCambio = NumeroSenzaSenzaCambio - NumeroPrimoAddendoSenzaSenzaCambio

        'compongo la Somma.
        Somma = NumeroSenzaCambio * 100 + NumeroConCambio * 10 + NumeroSenzaSenzaCambio

        'compongo il Primo Addendo.
        PrimoAddendo = NumeroPrimoAddendoSenzaCambio * 100 + NumeroPrimoAddendoConCambio * 10 + NumeroPrimoAddendoSenzaSenzaCambio

        'compongo il Secondo Addendo.
        SecondoAddendo = NumeroSecondoAddendoSenzaCambio * 100 + NumeroSecondoAddendoConCambio * 10 + NumeroSecondoAddendoSenzaSenzaCambio

        'costruisco successivamente Domanda e Risposta.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni999ConCambioUnita()
        'Sommare due addendi con cambio alle unità per ottenere un risultato massimo di 999.
        Dim NumeroSenzaCambio As Integer
        ' As the composition of Somma shows, NumeroConCambio (10..18) is the units column here,
        ' NumeroSenzaCambio the tens and NumeroSenzaSenzaCambio the hundreds. The carry from the
        ' units lands in the tens; the tens total of 2..8 keeps that digit of Somma at most 9, so
        ' Somma ranges from 230 to 998. Example: units 12 = 5 + 7, tens 3 = 1 + 2 and hundreds 4 =
        ' 2 + 2 give 215 + 227 = 442 = 400 + 30 + 12.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        'NumeroConCambio è un numero da 10 a 18.
        NumeroConCambio = Int(Rnd() * 9) + 10
        'NumeroPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
        'NumeroSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        ' Same redraw as in Addizioni99ConCambio; it keeps both units digits at 9 or below.
        While NumeroPrimoAddendoConCambio > 9 Or NumeroSecondoAddendoConCambio > 9
            NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
            NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        End While

        'NumeroSenzaCambio è un numero da 2 a 8.
        NumeroSenzaCambio = Int(Rnd() * 7) + 2
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        ' These three form the hundreds column in this function.
        Dim NumeroSenzaSenzaCambio As Integer
        Dim NumeroPrimoAddendoSenzaSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaSenzaCambio As Integer

        'NumeroSenzaSenzaCambio è un numero da 2 a 9.
        NumeroSenzaSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroPrimoAddendoSenzaSenzaCambio è un numero da 0 a NumeroSenzaSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaSenzaCambio = Int(Rnd() * (NumeroSenzaSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaSenzaCambio = NumeroSenzaSenzaCambio - NumeroPrimoAddendoSenzaSenzaCambio

        'compongo la Somma.
        Somma = NumeroSenzaSenzaCambio * 100 + NumeroSenzaCambio * 10 + NumeroConCambio

        'compongo il Primo Addendo.
        PrimoAddendo = NumeroPrimoAddendoSenzaSenzaCambio * 100 + NumeroPrimoAddendoSenzaCambio * 10 + NumeroPrimoAddendoConCambio

        'compongo il Secondo Addendo.
        SecondoAddendo = NumeroSecondoAddendoSenzaSenzaCambio * 100 + NumeroSecondoAddendoSenzaCambio * 10 + NumeroSecondoAddendoConCambio

        'costruisco successivamente Domanda e Risposta.
        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni999ConCambioDecine()
        'Sommare due addendi con cambio alle decine per ottenere un risultato massimo di 999.
        Dim NumeroSenzaCambio As Integer
        ' Here NumeroSenzaSenzaCambio is the units (0..9, no carry), NumeroConCambio the tens
        ' (10..18, carrying into the hundreds) and NumeroSenzaCambio the hundreds (0..8). The
        ' maximum Somma is 800 + 180 + 9 = 989. When the hundreds total is 0, both addends are
        ' below 100 while Somma reaches 100 or more. Example: units 6 = 2 + 4, tens 14 = 7 + 7 and
        ' hundreds 2 = 1 + 1 give 172 + 174 = 346.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        Dim NumeroSenzaSenzaCambio As Integer
        Dim NumeroPrimoAddendoSenzaSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaSenzaCambio As Integer

        NumeroSenzaSenzaCambio = Int(Rnd() * 10)
        NumeroPrimoAddendoSenzaSenzaCambio = Int(Rnd() * (NumeroSenzaSenzaCambio + 1))
        NumeroSecondoAddendoSenzaSenzaCambio = NumeroSenzaSenzaCambio - NumeroPrimoAddendoSenzaSenzaCambio

        'NumeroConCambio è un numero da 10 a 18.
        NumeroConCambio = Int(Rnd() * 9) + 10
        'NumeroPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambio))
        'NumeroSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        ' Same redraw loop, applied to the tens digits.
        While NumeroPrimoAddendoConCambio > 9 Or NumeroSecondoAddendoConCambio > 9
            NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
            NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        End While

        'NumeroSenzaCambio è un numero da 0 a 8.
        NumeroSenzaCambio = Int(Rnd() * 9)
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        ' The tens total is multiplied by 10 before it is added, so a total of 14 contributes 140
        ' and its carry lands in the hundreds.
        Somma = NumeroSenzaCambio * 100 + NumeroConCambio * 10 + NumeroSenzaSenzaCambio

        PrimoAddendo = NumeroPrimoAddendoSenzaCambio * 100 + NumeroPrimoAddendoConCambio * 10 + NumeroPrimoAddendoSenzaSenzaCambio
        SecondoAddendo = NumeroSecondoAddendoSenzaCambio * 100 + NumeroSecondoAddendoConCambio * 10 + NumeroSecondoAddendoSenzaSenzaCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni999ConDueCambi()
        'Sommare due addendi con cambio alle unità e alle decine per ottenere un risultato massimo di 999.
        Dim NumeroSenzaCambio As Integer
        ' The units (NumeroSenzaSenzaCambio) and tens (NumeroConCambio) totals are both 10..18,
        ' and the hundreds total is 0..8, so Somma ranges from 110 to 998. Example: units 15 = 6 +
        ' 9, tens 11 = 3 + 8 and hundreds 1 = 0 + 1 give 36 + 189 = 225 = 100 + 110 + 15.
        Dim NumeroPrimoAddendoSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambio As Integer
        Dim NumeroPrimoAddendoConCambio As Integer
        Dim NumeroSecondoAddendoConCambio As Integer

        Dim NumeroSenzaSenzaCambio As Integer
        Dim NumeroPrimoAddendoSenzaSenzaCambio As Integer
        Dim NumeroSecondoAddendoSenzaSenzaCambio As Integer

        'NumeroSenzaSenzaCambio è un numero da 10 a 18.
        NumeroSenzaSenzaCambio = Int(Rnd() * 9) + 10
        'NumeroPrimoAddendoSenzaSenzaCambio è un numero da 0 a 9 (compresi)
        NumeroPrimoAddendoSenzaSenzaCambio = Int(Rnd() * NumeroSenzaSenzaCambio)
        'NumeroSecondoAddendoSenzaSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaSenzaCambio = NumeroSenzaSenzaCambio - NumeroPrimoAddendoSenzaSenzaCambio
        ' Redraw for the units digits.
        While NumeroPrimoAddendoSenzaSenzaCambio > 9 Or NumeroSecondoAddendoSenzaSenzaCambio > 9
            NumeroPrimoAddendoSenzaSenzaCambio = Int(Rnd() * NumeroSenzaSenzaCambio)
            NumeroSecondoAddendoSenzaSenzaCambio = NumeroSenzaSenzaCambio - NumeroPrimoAddendoSenzaSenzaCambio
        End While

        NumeroConCambio = Int(Rnd() * 9) + 10
        NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
        NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        ' Separate redraw for the tens digits, independent of the units.
        While NumeroPrimoAddendoConCambio > 9 Or NumeroSecondoAddendoConCambio > 9
            NumeroPrimoAddendoConCambio = Int(Rnd() * NumeroConCambio)
            NumeroSecondoAddendoConCambio = NumeroConCambio - NumeroPrimoAddendoConCambio
        End While

        'NumeroSenzaCambio è un numero da 0 a 8.
        NumeroSenzaCambio = Int(Rnd() * 9)
        'NumeroPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambio (compresi)
        NumeroPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambio + 1))
        'NumeroSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSecondoAddendoSenzaCambio = NumeroSenzaCambio - NumeroPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambio * 100 + NumeroConCambio * 10 + NumeroSenzaSenzaCambio

        PrimoAddendo = NumeroPrimoAddendoSenzaCambio * 100 + NumeroPrimoAddendoConCambio * 10 + NumeroPrimoAddendoSenzaSenzaCambio
        SecondoAddendo = NumeroSecondoAddendoSenzaCambio * 100 + NumeroSecondoAddendoConCambio * 10 + NumeroSecondoAddendoSenzaSenzaCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    'Addizioni fino a 9999 ************************************************************************************

    Public Shared Function Addizioni9999SenzaCambio()
        'Sommare due addendi senza cambio per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The names mark the position: NumeroSenzaCambioSenzaCambio is the thousands,
        ' NumeroSenzaCambioConCambio the hundreds, NumeroConCambioSenzaCambio the tens and
        ' NumeroConCambioConCambio the units, as the × 1000, × 100, × 10 and × 1 below show. All
        ' the 9999 functions keep these positions. Here every total is at most 9, so nothing
        ' carries: thousands and hundreds 2..9, tens and units 0..9, and Somma between 2200 and
        ' 9999. Example: 3 = 1 + 2, 5 = 4 + 1, 0 = 0 + 0 and 7 = 3 + 4 give 1403 + 2104 = 3507.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroSenzaCambioSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        'NumeroSenzaCambioConCambio è un numero da 2 a 9.
        NumeroSenzaCambioConCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a NumeroSenzaCambioConCambio (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio + 1))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio

        'NumeroConCambioSenzaCambio è un numero da 0 a 9.
        NumeroConCambioSenzaCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroConCambioSenzaCambio (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio + 1))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio

        'NumeroConCambioConCambio è un numero da 0 a 9.
        NumeroConCambioConCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a NumeroConCambioConCambio (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio + 1))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioUnita()
        'Sommare due addendi con cambio alle unità per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units total of 10..18 carries into the tens. The tens total of 2..8 keeps that digit
        ' at most 9, and hundreds and thousands are 2..9 with no carry, so Somma ranges from 2230
        ' to 9998. Example: units 11 = 4 + 7, tens 5 = 2 + 3, hundreds 6 = 6 + 0 and thousands 2 =
        ' 1 + 1 give 1624 + 1037 = 2661 = 2000 + 600 + 50 + 11.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 10 a 18.
        NumeroConCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * NumeroConCambioConCambio)
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        ' Same redraw as in Addizioni99ConCambio, for the units digits.
        While NumeroConCambioPrimoAddendoConCambio > 9 Or NumeroConCambioSecondoAddendoConCambio > 9
            NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * NumeroConCambioConCambio)
            NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        End While

        'NumeroConCambioSenzaCambio è un numero da 2 a 8.
        NumeroConCambioSenzaCambio = Int(Rnd() * 7) + 2
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroConCambioSenzaCambio (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio + 1))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio

        'NumeroSenzaCambioConCambio è un numero da 2 a 9.
        NumeroSenzaCambioConCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a NumeroSenzaCambioConCambio (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio + 1))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio

        'NumeroSenzaCambioSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioDecine()
        'Sommare due addendi con cambio alle decine per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units (0..9) do not carry. The tens total of 10..18 carries into the hundreds, the
        ' hundreds are 0..8 and the thousands 2..9, so the maximum Somma is 9000 + 800 + 180 + 9 =
        ' 9989. Example: units 5 = 2 + 3, tens 16 = 8 + 8, hundreds 3 = 1 + 2 and thousands 4 = 2
        ' + 2 give 2182 + 2283 = 4465.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 0 a 9.
        NumeroConCambioConCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a NumeroConCambioConCambio (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio + 1))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio

        'NumeroConCambioSenzaCambio è un numero da 10 a 18.
        NumeroConCambioSenzaCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        ' Redraw for the tens digits; both must end at 9 or below.
        While NumeroConCambioPrimoAddendoSenzaCambio > 9 Or NumeroConCambioSecondoAddendoSenzaCambio > 9
            NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * NumeroConCambioSenzaCambio)
            NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        End While

        'NumeroSenzaCambioConCambio è un numero da 0 a 8.
        NumeroSenzaCambioConCambio = Int(Rnd() * 9)
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a NumeroSenzaCambioConCambio (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio + 1))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio

        'NumeroSenzaCambioSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioCentinaia()
        'Sommare due addendi con cambio alle centinaia per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units and tens (0..9) do not carry. The hundreds total of 10..18 carries into the
        ' thousands, and the thousands are 0..8, so the maximum Somma is 8000 + 1800 + 90 + 9 =
        ' 9899. When the thousands total is 0, both addends have at most three digits while Somma
        ' has four. Example: units 4 = 4 + 0, tens 7 = 3 + 4, hundreds 13 = 5 + 8 and thousands 1
        ' = 0 + 1 give 534 + 1840 = 2374.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 0 a 9.
        NumeroConCambioConCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a NumeroConCambioConCambio (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio + 1))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio

        'NumeroConCambioSenzaCambio è un numero da 0 a 9.
        NumeroConCambioSenzaCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroConCambioSenzaCambio (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio + 1))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio

        'NumeroSenzaCambioConCambio è un numero da 10 a 18.
        NumeroSenzaCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        ' Redraw for the hundreds digits.
        While NumeroSenzaCAmbioPrimoAddendoConCambio > 9 Or NumeroSenzaCambioSecondoAddendoConCambio > 9
            NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * NumeroSenzaCambioConCambio)
            NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        End While

        'NumeroSenzaCambioSenzaCambio è un numero da 0 a 8.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 9)
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioUnitaCentinaia()
        'Sommare due addendi con cambio alle unità e alle centinaia per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units total of 10..18 carries into the tens, where the 2..8 total keeps the digit at
        ' most 9. The hundreds total of 10..18 carries into thousands of 0..8, so the maximum
        ' Somma is 9898. Example: units 12 = 3 + 9, tens 4 = 2 + 2, hundreds 15 = 7 + 8 and
        ' thousands 2 = 1 + 1 give 1723 + 1829 = 3552 = 2000 + 1500 + 40 + 12.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 10 a 18.
        NumeroConCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        ' Redraw for the units digits.
        While NumeroConCambioPrimoAddendoConCambio > 9 Or NumeroConCambioSecondoAddendoConCambio > 9
            NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * NumeroConCambioConCambio)
            NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        End While

        'NumeroConCambioSenzaCambio è un numero da 2 a 8.
        NumeroConCambioSenzaCambio = Int(Rnd() * 7) + 2
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroConCambioSenzaCambio (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio + 1))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio

        'NumeroSenzaCambioConCambio è un numero da 10 a 18.
        NumeroSenzaCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * NumeroSenzaCambioConCambio)
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        ' Redraw for the hundreds digits, independent of the units.
        While NumeroSenzaCAmbioPrimoAddendoConCambio > 9 Or NumeroSenzaCambioSecondoAddendoConCambio > 9
            NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * NumeroSenzaCambioConCambio)
            NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        End While

        'NumeroSenzaCambioSenzaCambio è un numero da 0 a 8.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 9)
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioUnitaDecine()
        'Sommare due addendi con cambio alle unità e alle decine per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units and tens totals are both 10..18, the hundreds 0..7 and the thousands 2..9, so
        ' the maximum Somma is 9000 + 700 + 180 + 18 = 9898. Example: units 14 = 5 + 9, tens 12 =
        ' 4 + 8, hundreds 3 = 1 + 2 and thousands 5 = 2 + 3 give 2145 + 3289 = 5434 = 5000 + 300 +
        ' 120 + 14.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 10 a 18.
        NumeroConCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        ' Redraw for the units digits.
        While NumeroConCambioPrimoAddendoConCambio > 9 Or NumeroConCambioSecondoAddendoConCambio > 9
            NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * NumeroConCambioConCambio)
            NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        End While

        'NumeroConCambioSenzaCambio è un numero da 10 a 18.
        NumeroConCambioSenzaCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        ' Redraw for the tens digits.
        While NumeroConCambioPrimoAddendoSenzaCambio > 9 Or NumeroConCambioSecondoAddendoSenzaCambio > 9
            NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * NumeroConCambioSenzaCambio)
            NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        End While

        'NumeroSenzaCambioConCambio è un numero da 0 a 7.
        NumeroSenzaCambioConCambio = Int(Rnd() * 8)
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a NumeroSenzaCambioConCambio (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio + 1))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio

        'NumeroSenzaCambioSenzaCambio è un numero da 2 a 9.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8) + 2
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999ConCambioDecineCentinaia()
        'Sommare due addendi con cambio alle decine e alle centinaia per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units (0..9) do not carry. The tens and hundreds totals are both 10..18 and the
        ' thousands 0..7, so the maximum Somma is 7000 + 1800 + 180 + 9 = 8989. Example: units 3 =
        ' 1 + 2, tens 10 = 1 + 9, hundreds 11 = 2 + 9 and thousands 0 give 211 + 992 = 1203 = 1100
        ' + 100 + 3.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 0 a 9.
        NumeroConCambioConCambio = Int(Rnd() * 10)
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a NumeroConCambioConCambio (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio + 1))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio

        'NumeroConCambioSenzaCambio è un numero da 10 a 18.
        NumeroConCambioSenzaCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        ' Redraw for the tens digits.
        While NumeroConCambioPrimoAddendoSenzaCambio > 9 Or NumeroConCambioSecondoAddendoSenzaCambio > 9
            NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * NumeroConCambioSenzaCambio)
            NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        End While

        'NumeroSenzaCambioConCambio è un numero da 10 a 18.
        NumeroSenzaCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        ' Redraw for the hundreds digits.
        While NumeroSenzaCAmbioPrimoAddendoConCambio > 9 Or NumeroSenzaCambioSecondoAddendoConCambio > 9
            NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * NumeroSenzaCambioConCambio)
            NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        End While

        'NumeroSenzaCambioSenzaCambio è un numero da 0 a 7.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8)
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

    Public Shared Function Addizioni9999TreCambi()
        'Sommare due addendi con tre cambi per ottenere un risultato massimo di 9999.
        Dim NumeroSenzaCambioSenzaCambio As Integer
        ' The units, tens and hundreds totals are all 10..18 and the thousands 0..7, so Somma
        ' ranges from 1110 to 8998. Example: units 17 = 8 + 9, tens 13 = 6 + 7, hundreds 10 = 3 +
        ' 7 and thousands 2 = 1 + 1 give 1368 + 1779 = 3147.
        Dim NumeroSenzaCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroSenzaCambioConCambio As Integer
        Dim NumeroSenzaCAmbioPrimoAddendoConCambio As Integer
        Dim NumeroSenzaCambioSecondoAddendoConCambio As Integer

        Dim NumeroConCambioSenzaCambio As Integer
        Dim NumeroConCambioPrimoAddendoSenzaCambio As Integer
        Dim NumeroConCambioSecondoAddendoSenzaCambio As Integer

        Dim NumeroConCambioConCambio As Integer
        Dim NumeroConCambioPrimoAddendoConCambio As Integer
        Dim NumeroConCambioSecondoAddendoConCambio As Integer

        'NumeroConCambioConCambio è un numero da 10 a 18.
        NumeroConCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * (NumeroConCambioConCambio))
        'NumeroConCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        ' Redraw for the units digits.
        While NumeroConCambioPrimoAddendoConCambio > 9 Or NumeroConCambioSecondoAddendoConCambio > 9
            NumeroConCambioPrimoAddendoConCambio = Int(Rnd() * NumeroConCambioConCambio)
            NumeroConCambioSecondoAddendoConCambio = NumeroConCambioConCambio - NumeroConCambioPrimoAddendoConCambio
        End While

        'NumeroConCambioSenzaCambio è un numero da 10 a 18.
        NumeroConCambioSenzaCambio = Int(Rnd() * 9) + 10
        'NumeroConCambioPrimoAddendoSenzaCambio è un numero da 0 a 9 (compresi)
        NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroConCambioSenzaCambio))
        'NumeroConCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        ' Redraw for the tens digits.
        While NumeroConCambioPrimoAddendoSenzaCambio > 9 Or NumeroConCambioSecondoAddendoSenzaCambio > 9
            NumeroConCambioPrimoAddendoSenzaCambio = Int(Rnd() * NumeroConCambioSenzaCambio)
            NumeroConCambioSecondoAddendoSenzaCambio = NumeroConCambioSenzaCambio - NumeroConCambioPrimoAddendoSenzaCambio
        End While

        'NumeroSenzaCambioConCambio è un numero da 10 a 18.
        NumeroSenzaCambioConCambio = Int(Rnd() * 9) + 10
        'NumeroSenzaCAmbioPrimoAddendoConCambio è un numero da 0 a 9 (compresi)
        NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * (NumeroSenzaCambioConCambio))
        'NumeroSenzaCambioSecondoAddendoConCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        ' Redraw for the hundreds digits.
        While NumeroSenzaCAmbioPrimoAddendoConCambio > 9 Or NumeroSenzaCambioSecondoAddendoConCambio > 9
            NumeroSenzaCAmbioPrimoAddendoConCambio = Int(Rnd() * NumeroSenzaCambioConCambio)
            NumeroSenzaCambioSecondoAddendoConCambio = NumeroSenzaCambioConCambio - NumeroSenzaCAmbioPrimoAddendoConCambio
        End While

        'NumeroSenzaCambioSenzaCambio è un numero da 0 a 7.
        NumeroSenzaCambioSenzaCambio = Int(Rnd() * 8)
        'NumeroSenzaCambioPrimoAddendoSenzaCambio è un numero da 0 a NumeroSenzaCambioSenzaCambio (compresi)
        NumeroSenzaCambioPrimoAddendoSenzaCambio = Int(Rnd() * (NumeroSenzaCambioSenzaCambio + 1))
        'NumeroSenzaCambioSecondoAddendoSenzaCambio sarà di conseguenza un intero minore del precedente.
        NumeroSenzaCambioSecondoAddendoSenzaCambio = NumeroSenzaCambioSenzaCambio - NumeroSenzaCambioPrimoAddendoSenzaCambio

        ' Each column total is multiplied by its place value before adding, so totals above 9
        ' carry by plain arithmetic: 2000 + 1000 + 130 + 17 = 3147.
        Somma = NumeroSenzaCambioSenzaCambio * 1000 + NumeroSenzaCambioConCambio * 100 + NumeroConCambioSenzaCambio * 10 + NumeroConCambioConCambio

        PrimoAddendo = NumeroSenzaCambioPrimoAddendoSenzaCambio * 1000 + NumeroSenzaCAmbioPrimoAddendoConCambio * 100 + _
                        NumeroConCambioPrimoAddendoSenzaCambio * 10 + NumeroConCambioPrimoAddendoConCambio

        SecondoAddendo = NumeroSenzaCambioSecondoAddendoSenzaCambio * 1000 + NumeroSenzaCambioSecondoAddendoConCambio * 100 + _
                        NumeroConCambioSecondoAddendoSenzaCambio * 10 + NumeroConCambioSecondoAddendoConCambio

        Dim Domanda As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Domanda &= Format(SecondoAddendo, "### ### ##0").Trim & " = " & Lineette(999)

        Dim Risposta As String = Format(PrimoAddendo, "### ### ##0").Trim & " + "
        Risposta &= Format(SecondoAddendo, "### ### ##0").Trim & " = "
        Risposta &= Format(Somma, "### ### ##0").Trim

        Dim DomandaRisposta As String = Domanda & "#" & Risposta

        Return DomandaRisposta

    End Function

End Class
