Partial Public Class CreaSottrazioniNumeriInteri
    ' Comprende: le migliaia senza cambio
    '            le unita' con cambio      sottrazioni9999ConCambioUnita()
    '            le decine con cambio      sottrazioni9999ConCambioDecine()
    '            le centinaia con cambio   sottrazioni9999ConCambioCentinaia()
    '            unita e decine con cambio
    '            unita e centinaia con cambio
    '            decine e centinaia con cambio
    Public Shared Function sottrazioni9999SenzaCambio()
        ' Returns the string built by StringaOperazioneTrovaResto; the digits are drawn column by
        ' column and only then joined into Minuendo, Sottraendo and Resto, which are not declared
        ' in this method.
        Dim OperazioneStr$
        ' Suffix M is a minuend column value, S the subtrahend digit and R their difference; a
        ' minuend value can exceed 9 where a column borrows.
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        ' Thousands and hundreds are 2..9, tens and units 0..9. Each subtrahend digit is at most
        ' the minuend's, so no column borrows.
        MigliaiaM = Int(Rnd() * 8) + 2
        ' Int(Rnd() * (n + 1)) is 0..n, so the subtrahend digit never exceeds the minuend's; a 0
        ' here leaves the subtrahend with fewer than four digits.
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        '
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
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        ' The blank has four underscores for the four-digit range.
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        ' Assigning to the function name sets the value returned.
        sottrazioni9999SenzaCambio = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioUnita()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        ' Units 10..18 model the borrowed column. The loop redraws until subtrahend and result
        ' units are single digits.
        UnitaM = Int(Rnd() * 9) + 10
        ' UnitaS is 0..UnitaM-1, so the first draw can break the limits the loop checks; e.g.
        ' UnitaM 12 and UnitaS 1 give UnitaR 11.
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        ' The loop keeps UnitaS at least UnitaM-9, which is above the written units digit
        ' UnitaM-10, so the column always borrows. For UnitaM 18 only UnitaS 9 passes, and the
        ' loop ends once a draw lands in range.
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        ' Tens are 2..8 so the ten carried from the units leaves a single shown digit.
        DeceM = Int(Rnd() * 7) + 2
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        CentinaiaM = Int(Rnd() * 8) + 2
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        '
        MigliaiaM = Int(Rnd() * 8) + 2
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        ' Example: thousands 3, hundreds 5, tens 4, units 12 give 3552, written with tens 5 and
        ' units 2; subtracting 1125 (digits 1, 1, 2, 5) leaves 2427, the per-column differences 2,
        ' 4, 2, 7.
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioUnita = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioDecine()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        '
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        '
        CentinaiaM = Int(Rnd() * 9)
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        '
        MigliaiaM = Int(Rnd() * 8) + 2
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        ' Example: thousands 4, hundreds 2, tens 13, units 5 give 4335. Its written tens 3 is
        ' below any subtrahend tens digit, since DeceS is at least 13-9 = 4.
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioDecine = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioCentinaia()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        '
        DeceM = Int(Rnd() * 10)
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        CentinaiaM = Int(Rnd() * 9) + 10
        CentinaiaS = Int(Rnd() * CentinaiaM)
        CentinaiaR = CentinaiaM - CentinaiaS
        Do Until CentinaiaS <= 9 And CentinaiaR <= 9
            CentinaiaS = Int(Rnd() * CentinaiaM)
            CentinaiaR = CentinaiaM - CentinaiaS
        Loop
        '
        MigliaiaM = Int(Rnd() * 9)
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        ' Example: thousands 0, hundreds 11, tens 4, units 6 give 1146; the subtrahend and result
        ' thousands are then 0 as well.
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioCentinaia = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioUnitaCentinaia()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        ' Two separate borrows, units and hundreds. The tens between them are kept at 2..8, as in
        ' sottrazioni9999ConCambioUnita, so the carried ten does not make a second digit.
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        '
        DeceM = Int(Rnd() * 7) + 2
        DeceS = Int(Rnd() * (DeceM + 1))
        DeceR = DeceM - DeceS
        '
        CentinaiaM = Int(Rnd() * 9) + 10
        CentinaiaS = Int(Rnd() * CentinaiaM)
        CentinaiaR = CentinaiaM - CentinaiaS
        Do Until CentinaiaS <= 9 And CentinaiaR <= 9
            CentinaiaS = Int(Rnd() * CentinaiaM)
            CentinaiaR = CentinaiaM - CentinaiaS
        Loop
        '
        MigliaiaM = Int(Rnd() * 9)
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioUnitaCentinaia = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioUnitaDecine()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        '
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        '
        CentinaiaM = Int(Rnd() * 8)
        CentinaiaS = Int(Rnd() * (CentinaiaM + 1))
        CentinaiaR = CentinaiaM - CentinaiaS
        '
        MigliaiaM = Int(Rnd() * 8) + 2
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        ' Example: 5, 3, 14, 12 give 5452; minus 2176 (digits 2, 1, 7, 6) it leaves 3276, the
        ' differences 3, 2, 7, 6.
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioUnitaDecine = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999ConCambioDecineCentinaia()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        UnitaM = Int(Rnd() * 10)
        UnitaS = Int(Rnd() * (UnitaM + 1))
        UnitaR = UnitaM - UnitaS
        '
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        '
        CentinaiaM = Int(Rnd() * 9) + 10
        CentinaiaS = Int(Rnd() * CentinaiaM)
        CentinaiaR = CentinaiaM - CentinaiaS
        Do Until CentinaiaS <= 9 And CentinaiaR <= 9
            CentinaiaS = Int(Rnd() * CentinaiaM)
            CentinaiaR = CentinaiaM - CentinaiaS
        Loop
        '
        MigliaiaM = Int(Rnd() * 8)
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999ConCambioDecineCentinaia = OperazioneStr
    End Function
    '
    Public Shared Function sottrazioni9999TreCambi()
        Dim OperazioneStr$
        Dim UnitaM%, UnitaS%, UnitaR%, DeceM%, DeceS%, DeceR%, CentinaiaM%, CentinaiaS%, CentinaiaR%, MigliaiaM%, MigliaiaS%, MigliaiaR%
        ' All three lower columns borrow, each with the same 10..18 draw and redraw loop.
        UnitaM = Int(Rnd() * 9) + 10
        UnitaS = Int(Rnd() * UnitaM)
        UnitaR = UnitaM - UnitaS
        Do Until UnitaS <= 9 And UnitaR <= 9
            UnitaS = Int(Rnd() * UnitaM)
            UnitaR = UnitaM - UnitaS
        Loop
        '
        DeceM = Int(Rnd() * 9) + 10
        DeceS = Int(Rnd() * DeceM)
        DeceR = DeceM - DeceS
        Do Until DeceS <= 9 And DeceR <= 9
            DeceS = Int(Rnd() * DeceM)
            DeceR = DeceM - DeceS
        Loop
        '
        CentinaiaM = Int(Rnd() * 9) + 10
        CentinaiaS = Int(Rnd() * CentinaiaM)
        CentinaiaR = CentinaiaM - CentinaiaS
        Do Until CentinaiaS <= 9 And CentinaiaR <= 9
            CentinaiaS = Int(Rnd() * CentinaiaM)
            CentinaiaR = CentinaiaM - CentinaiaS
        Loop
        '
        MigliaiaM = Int(Rnd() * 8)
        MigliaiaS = Int(Rnd() * (MigliaiaM + 1))
        MigliaiaR = MigliaiaM - MigliaiaS
        ' Example: 3, 12, 15, 11 give 4361, written digits 4, 3, 6, 1; minus 1584 it leaves 2777,
        ' the differences 2, 7, 7, 7, with a borrow in units, tens and hundreds.
        Minuendo = MigliaiaM * 1000 + CentinaiaM * 100 + DeceM * 10 + UnitaM
        Sottraendo = MigliaiaS * 1000 + CentinaiaS * 100 + DeceS * 10 + UnitaS
        Resto = MigliaiaR * 1000 + CentinaiaR * 100 + DeceR * 10 + UnitaR
        OperazioneStr = StringaOperazioneTrovaResto(9999)
        sottrazioni9999TreCambi = OperazioneStr
    End Function
    '
End Class
