' Builds three-digit subtraction exercises column by column. Each column's minuend digit,
' subtrahend digit and difference are chosen first, then weighted by 100, 10 and 1 into the shared
' fields before StringaOperazioneTrovaResto formats them. A column that borrows gets a minuend
' digit from 10 to 18, its value after taking ten, while the column to its left is stored one
' lower so the weighted sum still equals the written Minuendo. Variants give no borrow, a borrow
' in the units, a borrow in the tens, or both.
Partial Public Class CreaSottrazioniNumeriInteri
    ' Comprende: le centinaie senza cambio
    '            le unita' con cambio
    '            le decine con cambio
    '            due cambi
    '
    'programma che crea sottrazioni tra numeri a tre cifre
    'calcolo diretto del risultato senza cambio
    Public Shared Function Sottrazioni999SenzaCambio()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%
        ' Hundreds run 2 to 9 and each other digit is drawn no higher than its minuend digit, so
        ' no column borrows and Minuendo lies between 200 and 999.
        CentinaiaM = Int(Rnd() * 8) + 2
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        '
        DeceM = Int(Rnd() * 10)
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        '
        Minuendo = CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999SenzaCambio = OperazioneStr
    End Function
    '
    'programma che crea sottrazioni tra numeri a tre cifre
    Public Shared Function Sottrazioni999ConCambioUnita()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%
        ' Units from 10 to 18 have already borrowed ten, and the loop redraws until UnitaS and
        ' UnitaR are single digits, which puts UnitaS above the written units digit UnitaM - 10.
        ' E.g. CentinaiaM 5, DeceM 3, UnitaM 12, UnitaS 8, DeceS 1 and CentinaiaS 2 give 542 - 218
        ' = 324.
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        DeceM = Int(Rnd() * 7) + 2
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        CentinaiaM = Int(Rnd() * 8) + 2
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        Minuendo = CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999ConCambioUnita = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni999ConCambioDecine()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        ' The borrow is in the tens: DeceM runs 10 to 18 and CentinaiaM 0 to 8, so the written
        ' hundreds digit is CentinaiaM + 1. E.g. CentinaiaM 3, DeceM 12 and UnitaM 5 give 425, and
        ' with DeceS 6, UnitaS 2 and CentinaiaS 1 the operation is 425 - 162 = 263.
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        CentinaiaM = Int(Rnd() * 9)
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        Minuendo = CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999ConCambioDecine = OperazioneStr
    End Function
    '
    Public Shared Function Sottrazioni999ConDueCambi()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        ' Both columns borrow, so the written tens digit is DeceM - 9, the units UnitaM - 10 and
        ' the hundreds CentinaiaM + 1. E.g. CentinaiaM 2, DeceM 13 and UnitaM 14 give 344, and
        ' with UnitaS 7, DeceS 8 and CentinaiaS 1 the operation is 344 - 187 = 157.
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        CentinaiaM = Int(Rnd() * 9)
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        Minuendo = CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(999)
        Sottrazioni999ConDueCambi = OperazioneStr
    End Function
    '
End Class
