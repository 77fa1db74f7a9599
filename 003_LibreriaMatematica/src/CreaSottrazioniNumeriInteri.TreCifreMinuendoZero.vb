Partial Public Class CreaSottrazioniNumeriInteri
    ' Comprende: M(N)inuendo(n) ha 0 il posto unita'
    '            M(N)inuendo(n) ha 0 il posto decine
    '            M(N)inuendo(n) ha 0 nei posti decine e unita'
    '
    'programma che crea sottrazioni tra numeri a due o tre cifre
    'con il Minuendo che ha delle cifre uguali a 0
    ' cioe' con L'unita' uguale a 0,
    ' oppure le decine, oppure L'unita' e le decine uguali a 0
    Public Shared Function Sottrazioni999Minuendo0UnitaTrovaResto()
        Dim OperazioneStr$
        Dim LDeceM%, LCentinaiaM%, LUnitaM%
        ' The zero digit is fixed and the other digits are 1..9, so only the chosen place is zero.
        LUnitaM = 0
        LDeceM = Int(Rnd() * 9) + 1
        LCentinaiaM = Int(Rnd() * 9) + 1
        Minuendo = LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        ' Minuendo is at least 100, so a subtrahend of 0..Minuendo-1 leaves a result of at least
        ' 1.
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999Minuendo0UnitaTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni999Minuendo0DecineTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LCentinaiaM%, LDeceM%
        LUnitaM = Int(Rnd() * 9) + 1
        LDeceM = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        ' The tens are zero, e.g. hundreds 3 and units 7 give 307.
        Minuendo = LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999Minuendo0DecineTrovaResto = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni999Minuendo0DecineUnitaTrovaResto()
        Dim OperazioneStr$
        Dim LUnitaM%, LDeceM%, LCentinaiaM%
        LUnitaM = 0
        LDeceM = 0
        LCentinaiaM = Int(Rnd() * 9) + 1
        ' Minuendo is a whole hundred from 100 to 900.
        Minuendo = LCentinaiaM * 100 + LDeceM * 10 + LUnitaM
        Sottraendo = Int(Rnd() * Minuendo)
        Resto = Minuendo - Sottraendo
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999Minuendo0DecineUnitaTrovaResto = OperazioneStr
    End Function
    '
End Class
