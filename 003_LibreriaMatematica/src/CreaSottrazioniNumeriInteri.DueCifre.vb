' Builds two-digit subtraction exercises by choosing each column's digits, combining them into the
' shared Minuendo, Sottraendo and Resto, and passing them to StringaOperazioneTrovaResto for the
' text. One variant never borrows, one forces a borrow in the units, and one uses a multiple of
' ten as Minuendo.
Partial Public Class CreaSottrazioniNumeriInteri
    ' Comprende: sotto doppie cifre da 11 senza cambio
    '            tra 11 e 99 con cambio
    '            con il Minuendo che termina con 0
    '
    'programma che crea sottrazioni tra numeri a due cifre
    'calcolo diretto del risultato senza cambio
    Public Shared Function Sottrazioni99SenzaCambio()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%
        ' Minuend tens run 2 to 9 and each subtrahend digit is at most its minuend digit, so no
        ' column borrows.
        DeceM = Int(Rnd() * 8) + 2
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        '
        Minuendo = DeceM * 10 + UnitaM
        Sottraendo = DeceS * 10 + UnitaS
        Resto = DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni99SenzaCambio = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni99ConCambio()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%
        ' UnitaM 10 to 18 is the units after borrowing ten, and DeceM 2 to 8 is one below the
        ' written tens; e.g. DeceM 4, UnitaM 13, UnitaS 7, DeceS 2 give 53 - 27 = 26.
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        ' Redraws until both are single digits, which leaves UnitaS between UnitaM - 9 and 9,
        ' always above the written units digit.
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        DeceM = Int(Rnd() * 7) + 2
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        Minuendo = DeceM * 10 + UnitaM
        Sottraendo = DeceS * 10 + UnitaS
        Resto = DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni99ConCambio = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni99Minuendo0TrovaResto()
        Dim OperazioneStr$
        Minuendo = (Int(Rnd() * 9) + 1) * 10
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni99Minuendo0TrovaResto = OperazioneStr
    End Function
    '
End Class
