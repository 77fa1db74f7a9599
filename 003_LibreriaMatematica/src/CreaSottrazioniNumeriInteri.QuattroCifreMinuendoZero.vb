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
        Dim LDeceM%, LCentinaiaM%, LMigliaiaM%, L%
        ' Minuendo has four digits: thousands 1..9, the zero place fixed, and the other places
        ' 1..9.
        L = 0
        LDeceM = Int(Rnd() * 9) + 1
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + LDeceM * 10 + L
        ' The subtrahend is 0..Minuendo-1, so the result is at least 1 and can have four digits.
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        ' Lineette(999) gives three underscores, the same blank as the three-digit exercises.
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0UnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0DecineTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LCentinaiaM%, LMigliaiaM%, L%
        LUnitaM = Int(Rnd() * 9) + 1
        L = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' L holds the tens zero, e.g. thousands 2, hundreds 4, units 6 give 2406.
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + L * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0DecineTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LDeceM%, LMigliaiaM%, L%
        LUnitaM = Int(Rnd() * 9) + 1
        LDeceM = Int(Rnd() * 9) + 1
        L = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' For example, thousands 5, tens 2, units 8 give 5028.
        Minuendo = LMigliaiaM * 1000 + L * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0DecineUnitaTrovaResto()
        Dim OperazioneStr$
        Dim L1%, LCentinaiaM%, LMigliaiaM%, L%
        L1 = 0
        L = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' For example, thousands 6 and hundreds 3 give 6300.
        Minuendo = LMigliaiaM * 1000 + LCentinaiaM * 100 + L * 10 + L1
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0DecineUnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaUnitaTrovaResto()
        Dim OperazioneStr$
        Dim L1%, LDecineM%, LMigliaiaM%, L%
        L1 = 0
        L = 0
        LDecineM = Int(Rnd() * 9) + 1
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' For example, thousands 3 and tens 6 give 3060.
        Minuendo = LMigliaiaM * 1000 + L * 100 + LDecineM * 10 + L1
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaUnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaDecineTrovaResto()
        Dim OperazioneStr$
        Dim L2%, LUnitaM%, LMigliaiaM%, L%
        LUnitaM = Int(Rnd() * 9) + 1
        L2 = 0
        L = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' For example, thousands 7 and units 4 give 7004.
        Minuendo = LMigliaiaM * 1000 + L * 100 + L2 * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaDecineTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni9999Minuendo0CentinaiaDecineUnitaTrovaResto()
        Dim OperazioneStr$
        Dim L1%, L2%, L%, LMigliaiaM%
        L1 = 0
        L2 = 0
        L = 0
        LMigliaiaM = Int(Rnd() * 9) + 1
        ' Minuendo is a whole thousand from 1000 to 9000.
        Minuendo = LMigliaiaM * 1000 + L * 100 + L2 * 10 + L1
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni9999Minuendo0CentinaiaDecineUnitaTrovaResto = OperazioneStr
    End Function
    '
End Class
