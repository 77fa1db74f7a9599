' Builds subtractions whose four-digit Minuendo has zeros in fixed places. Each method sets those
' digits to 0, draws the other digits from 1 to 9, and weights them by 1000, 100, 10 and 1.
' Sottraendo is then drawn as a whole number from 0 to Minuendo - 1, and Resto is the difference,
' so an exercise may or may not borrow through the zeros. The three shared fields are filled
' before StringaOperazioneTrovaResto formats them, and the answer blank is sized on 999.
Partial Public Class CreaSottrazioniNumeriInteri
    ' Comprende: M(N)inuendo(n) ha 0 il posto unita'
    '            M(N)inuendo(n) ha 0 il posto decine
    '            M(N)inuendo(n) ha 0 il posto centinaia
    '            M(N)inuendo(n) ha 0 nei posti unita e decine
    '            M(N)inuendo(n) ha 0 nei posti unita e centinaia
    '            M(N)inuendo(n) ha 0 nei posti centinaia e decine
    '            M(N)inuendo(n) ha 0 nei posti centinaia,decine e unita
    '
    'programma che crea sottrazioni con Minuendo a quattro cifre
    'con una o piu' cifre del Minuendo uguali a 0
    Public Shared Function Sottrazioni9999Minuendo0UnitaTrovaResto()
        Dim OperazioneStr$
        Dim LDeceM%, LCentinaiaM%, LMigliaiaM%, LUnitaM%
        LUnitaM = 0
        LDeceM = Int(Rnd() * 9) + 1
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' Thousands, hundreds and tens from 1 to 9 with units 0 give multiples of ten from 1110 to
        ' 9990, such as 5380, with no other zero digit.
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        ' Int(Rnd * Minuendo) ranges from 0 to Minuendo - 1, so Resto is at least 1 and never
        ' negative.
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0UnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0DecineTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LCentinaiaM%, LMigliaiaM%, LDeceM%
        LUnitaM = Int(Rnd() * 9) + 1
        LDeceM = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' The tens are zero, e.g. thousands 2, hundreds 4, units 6 give 2406.
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0DecineTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LDeceM%, LMigliaiaM%, LCentinaiaM%
        LUnitaM = Int(Rnd() * 9) + 1
        LDeceM = Int(Rnd() * 9) + 1
        ' Only the hundreds are zero, e.g. thousands 7, tens 4 and units 5 give 7045.
        LCentinaiaM = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0DecineUnitaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LCentinaiaM%, LMigliaiaM%, LDeceM%
        ' With units and tens both zero, Minuendo is a multiple of 100 from 1100 to 9900.
        LUnitaM = 0
        LDeceM = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0DecineUnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaUnitaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LDeceM%, LMigliaiaM%, LCentinaiaM%
        ' Units and hundreds are zero, e.g. tens 3 and thousands 6 give 6030.
        LUnitaM = 0
        LCentinaiaM = 0
        LDeceM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaUnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaDecineTrovaResto()
        Dim OperazioneStr$
        Dim LDeceM%, LUnitaM%, LMigliaiaM%, LCentinaiaM%
        LUnitaM = Int(Rnd() * 9) + 1
        ' Tens and hundreds are zero, e.g. thousands 4 and units 9 give 4009.
        LDeceM = 0
        LCentinaiaM = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaDecineTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaDecineUnitaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LDeceM%, LCentinaiaM%, LMigliaiaM%
        ' Only the thousands digit is drawn, so Minuendo is one of the nine values 1000, 2000 and
        ' so on up to 9000.
        LUnitaM = 0
        LDeceM = 0
        LCentinaiaM = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaDecineUnitaTrovaResto = OperazioneStr
    End Function
    '
End Class
