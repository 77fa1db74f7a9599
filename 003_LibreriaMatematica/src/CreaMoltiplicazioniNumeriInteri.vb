' Generates random whole-number multiplication exercises and formats each one as a pair: the
' exercise with one value replaced by underscores, and the full solved equation. Every public
' generator picks the factors, stores them and their product in the three shared fields, then
' calls one of the three private string builders, which read those fields. The fields must
' therefore be set before a builder runs, and each call overwrites the previous exercise. The
' times-table generators pick each factor from 0 to 10 among the values the caller enables. The
' other generators build a two- or three-digit factor digit by digit with a one-digit multiplier,
' redrawing until each column's carry matches the wanted pattern.
Imports System.Math

Public Class CreaMoltiplicazioniNumeriInteri
    ''' <summary>
    ''' These fields are shared across all calls and are the only link between the generators and
    ''' the string builders; Nothing initializes an Integer to 0.
    ''' </summary>
    Private Shared PrimoTermine As Integer = Nothing
    Private Shared SecondoTermine As Integer = Nothing
    Private Shared Prodotto As Integer = Nothing

    ''' <summary>
    ''' Builds the blank that stands for the hidden value, with one underscore per character of
    ''' NumeroMassimo's decimal text, so 99 gives two underscores, 0 gives one, and a negative
    ''' number also counts its minus sign.
    ''' </summary>
    Private Shared Function Lineette(ByVal NumeroMassimo As Integer) As String
        Dim NumeroCifre As Integer = NumeroMassimo.ToString().Trim().Length()
        Lineette = ""
        For NumeroVolte As Integer = 1 To NumeroCifre
            Lineette = Lineette + "_"
        Next
    End Function

    ''' <summary>
    ''' Hides the product: with 7 and 8 it returns "7 x 8 = __#7 x 8 = 56". The blank's width comes
    ''' from NumeroMassimo, not from the product's length.
    ''' </summary>
    Private Shared Function StringaOperazioneTrovaProdotto(ByVal NumeroMassimo As Integer) As String

        ' The spaces in the pattern are literal separators between groups of three digits. Trim
        ' strips the leading spaces left when the number has fewer digits, so 1234 becomes "1 234"
        ' and 5 becomes "5".
        Dim StringaOperazione As String = Format(PrimoTermine, "### ### ##0").Trim() + " x "
        StringaOperazione = StringaOperazione + Format(SecondoTermine, "### ### ##0").Trim() + " = " + Lineette(NumeroMassimo)

        Dim StringaSoluzione As String = Format(PrimoTermine, "### ### ##0").Trim() + " x "
        StringaSoluzione = StringaSoluzione + Format(SecondoTermine, "### ### ##0").Trim() + " = "
        StringaSoluzione = StringaSoluzione + Format(Prodotto, "### ### ##0").Trim()

        ' The '#' separates the exercise from its solution in one returned string; numbers
        ' formatted with this digit-and-space pattern contain no '#'.
        Return StringaOperazione + "#" + StringaSoluzione
    End Function

    ''' <summary>
    ''' Same layout as the product version, but the blank replaces the first factor: 7 and 8 give
    ''' "__ x 8 = 56#7 x 8 = 56".
    ''' </summary>
    Private Shared Function StringaOperazioneTrovaPrimoTermine(ByVal NumeroMassimo As Integer) As String

        Dim StringaOperazione As String = Lineette(NumeroMassimo) + " x "
        StringaOperazione = StringaOperazione + Format(SecondoTermine, "### ### ##0").Trim() + " = " + Format(Prodotto, "### ### ##0").Trim()

        Dim StringaSoluzione As String = Format(PrimoTermine, "### ### ##0").Trim() + " x "
        StringaSoluzione = StringaSoluzione + Format(SecondoTermine, "### ### ##0").Trim() + " = "
        StringaSoluzione = StringaSoluzione + Format(Prodotto, "### ### ##0").Trim()

        Return StringaOperazione + "#" + StringaSoluzione
    End Function
    ''' <summary>
    ''' Here the blank takes the second factor's place: 7 and 8 give "7 x __ = 56#7 x 8 = 56".
    ''' </summary>
    Private Shared Function StringaOperazioneTrovaSecondoTermine(ByVal NumeroMassimo As Integer) As String

        Dim StringaOperazione As String = Format(PrimoTermine, "### ### ##0").Trim() + " x "
        StringaOperazione = StringaOperazione + Lineette(NumeroMassimo) + " = " + Format(Prodotto, "### ### ##0").Trim()

        Dim StringaSoluzione As String = Format(PrimoTermine, "### ### ##0").Trim() + " x "
        StringaSoluzione = StringaSoluzione + Format(SecondoTermine, "### ### ##0").Trim() + " = "
        StringaSoluzione = StringaSoluzione + Format(Prodotto, "### ### ##0").Trim()

        Return StringaOperazione + "#" + StringaSoluzione
    End Function


    ''' <summary>
    ''' Builds a times-table exercise with the product hidden. Flags n0 to n10 enable the values 0
    ''' to 10 for the first factor, and s0 to s10 do the same for the second. At least one flag in
    ''' each group must be True, because the drawing loops below stop only on an enabled value.
    ''' </summary>
    Public Shared Function CreaTabellinaTrovaProdotto(ByVal n0 As Boolean, ByVal n1 As Boolean, ByVal n2 As Boolean, ByVal n3 As Boolean, ByVal n4 As Boolean, ByVal n5 As Boolean, ByVal n6 As Boolean, ByVal n7 As Boolean, ByVal n8 As Boolean, ByVal n9 As Boolean, ByVal n10 As Boolean, ByVal s0 As Boolean, ByVal s1 As Boolean, ByVal s2 As Boolean, ByVal s3 As Boolean, ByVal s4 As Boolean, ByVal s5 As Boolean, ByVal s6 As Boolean, ByVal s7 As Boolean, ByVal s8 As Boolean, ByVal s9 As Boolean, ByVal s10 As Boolean)

        ' An upper bound of 10 gives eleven elements, indexes 0 to 10, matching the eleven flags
        ' in each group.
        Dim primoTermineRichiesto(10) As Boolean
        Dim secondoTermineRichiesto(10) As Boolean
        primoTermineRichiesto(0) = n0
        primoTermineRichiesto(1) = n1
        primoTermineRichiesto(2) = n2
        primoTermineRichiesto(3) = n3
        primoTermineRichiesto(4) = n4
        primoTermineRichiesto(5) = n5
        primoTermineRichiesto(6) = n6
        primoTermineRichiesto(7) = n7
        primoTermineRichiesto(8) = n8
        primoTermineRichiesto(9) = n9
        primoTermineRichiesto(10) = n10

        secondoTermineRichiesto(0) = s0
        secondoTermineRichiesto(1) = s1
        secondoTermineRichiesto(2) = s2
        secondoTermineRichiesto(3) = s3
        secondoTermineRichiesto(4) = s4
        secondoTermineRichiesto(5) = s5
        secondoTermineRichiesto(6) = s6
        secondoTermineRichiesto(7) = s7
        secondoTermineRichiesto(8) = s8
        secondoTermineRichiesto(9) = s9
        secondoTermineRichiesto(10) = s10

        ' Rnd returns a value in [0, 1), so Int(Rnd() * 11) is uniform over 0 to 10 and always a
        ' valid index; disabled values are simply redrawn. With only n7 set, PrimoTermine is
        ' always 7; with no n flag set, this loop never ends.
        PrimoTermine = Int(Rnd() * 11)
        While primoTermineRichiesto(PrimoTermine) = False
            PrimoTermine = Int(Rnd() * 11)
        End While
        SecondoTermine = Int(Rnd() * 11)
        While secondoTermineRichiesto(SecondoTermine) = False
            SecondoTermine = Int(Rnd() * 11)
        End While
        Prodotto = PrimoTermine * SecondoTermine
        ' Passing 99 makes the blank two underscores whatever the hidden value, including a
        ' three-digit product such as 10 x 10 = 100.
        Return StringaOperazioneTrovaProdotto(99)
    End Function
    ''' <summary>
    ''' Uses the same factor selection and flag precondition as CreaTabellinaTrovaProdotto, but the
    ''' exercise hides the first factor.
    ''' </summary>
    Public Shared Function CreaTabellinaTrovaPrimoTermine(ByVal n0 As Boolean, ByVal n1 As Boolean, ByVal n2 As Boolean, ByVal n3 As Boolean, ByVal n4 As Boolean, ByVal n5 As Boolean, ByVal n6 As Boolean, ByVal n7 As Boolean, ByVal n8 As Boolean, ByVal n9 As Boolean, ByVal n10 As Boolean, ByVal s0 As Boolean, ByVal s1 As Boolean, ByVal s2 As Boolean, ByVal s3 As Boolean, ByVal s4 As Boolean, ByVal s5 As Boolean, ByVal s6 As Boolean, ByVal s7 As Boolean, ByVal s8 As Boolean, ByVal s9 As Boolean, ByVal s10 As Boolean)

        Dim primoTermineRichiesto(10) As Boolean
        Dim secondoTermineRichiesto(10) As Boolean
        primoTermineRichiesto(0) = n0
        primoTermineRichiesto(1) = n1
        primoTermineRichiesto(2) = n2
        primoTermineRichiesto(3) = n3
        primoTermineRichiesto(4) = n4
        primoTermineRichiesto(5) = n5
        primoTermineRichiesto(6) = n6
        primoTermineRichiesto(7) = n7
        primoTermineRichiesto(8) = n8
        primoTermineRichiesto(9) = n9
        primoTermineRichiesto(10) = n10

        secondoTermineRichiesto(0) = s0
        secondoTermineRichiesto(1) = s1
        secondoTermineRichiesto(2) = s2
        secondoTermineRichiesto(3) = s3
        secondoTermineRichiesto(4) = s4
        secondoTermineRichiesto(5) = s5
        secondoTermineRichiesto(6) = s6
        secondoTermineRichiesto(7) = s7
        secondoTermineRichiesto(8) = s8
        secondoTermineRichiesto(9) = s9
        secondoTermineRichiesto(10) = s10

        PrimoTermine = Int(Rnd() * 11)
        While primoTermineRichiesto(PrimoTermine) = False
            PrimoTermine = Int(Rnd() * 11)
        End While
        SecondoTermine = Int(Rnd() * 11)
        While secondoTermineRichiesto(SecondoTermine) = False
            SecondoTermine = Int(Rnd() * 11)
        End While
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaPrimoTermine(99)
    End Function

    ''' <summary>
    ''' Uses the same selection again, hiding the second factor instead.
    ''' </summary>
    Public Shared Function CreaTabellinaTrovaSecondoTermine(ByVal n0 As Boolean, ByVal n1 As Boolean, ByVal n2 As Boolean, ByVal n3 As Boolean, ByVal n4 As Boolean, ByVal n5 As Boolean, ByVal n6 As Boolean, ByVal n7 As Boolean, ByVal n8 As Boolean, ByVal n9 As Boolean, ByVal n10 As Boolean, ByVal s0 As Boolean, ByVal s1 As Boolean, ByVal s2 As Boolean, ByVal s3 As Boolean, ByVal s4 As Boolean, ByVal s5 As Boolean, ByVal s6 As Boolean, ByVal s7 As Boolean, ByVal s8 As Boolean, ByVal s9 As Boolean, ByVal s10 As Boolean)

        Dim primoTermineRichiesto(10) As Boolean
        Dim secondoTermineRichiesto(10) As Boolean
        primoTermineRichiesto(0) = n0
        primoTermineRichiesto(1) = n1
        primoTermineRichiesto(2) = n2
        primoTermineRichiesto(3) = n3
        primoTermineRichiesto(4) = n4
        primoTermineRichiesto(5) = n5
        primoTermineRichiesto(6) = n6
        primoTermineRichiesto(7) = n7
        primoTermineRichiesto(8) = n8
        primoTermineRichiesto(9) = n9
        primoTermineRichiesto(10) = n10

        secondoTermineRichiesto(0) = s0
        secondoTermineRichiesto(1) = s1
        secondoTermineRichiesto(2) = s2
        secondoTermineRichiesto(3) = s3
        secondoTermineRichiesto(4) = s4
        secondoTermineRichiesto(5) = s5
        secondoTermineRichiesto(6) = s6
        secondoTermineRichiesto(7) = s7
        secondoTermineRichiesto(8) = s8
        secondoTermineRichiesto(9) = s9
        secondoTermineRichiesto(10) = s10

        PrimoTermine = Int(Rnd() * 11)
        While primoTermineRichiesto(PrimoTermine) = False
            PrimoTermine = Int(Rnd() * 11)
        End While
        SecondoTermine = Int(Rnd() * 11)
        While secondoTermineRichiesto(SecondoTermine) = False
            SecondoTermine = Int(Rnd() * 11)
        End While
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaSecondoTermine(99)
    End Function

    ''' <summary>
    ''' Builds a two-digit factor times a one-digit multiplier where no column produces a carry,
    ''' with the product shown as the blank.
    ''' </summary>
    Public Shared Function Moltiplicazione99SenzaCambioTrovaProdotto()
        ' PrimoTermine2Cifre becomes the units digit and SecondoTermine2Cifre the tens digit. Both
        ' are drawn from 1 to 9, so there are no zero digits, and the multiplier is drawn from 2
        ' to 9.
        Dim PrimoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        ' All three values are redrawn together until each digit times the multiplier is at most
        ' 9. For example, units 3, tens 2 and multiplier 3 give 9 and 6, so 23 x 3 = 69 is kept.
        ' By contrast, 25 x 3 is rejected because 5 x 3 = 15.
        Do While ((PrimoTermine2Cifre * SecondoTermine1Cifra > 9) Or (SecondoTermine2Cifre * SecondoTermine1Cifra > 9))
            PrimoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine1Cifra = Int(Rnd() * 8) + 2
        Loop
        PrimoTermine = SecondoTermine2Cifre * 10 + PrimoTermine2Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function

    ''' <summary>
    ''' Produces the same carry-free two-digit exercise, but the multiplier is the hidden value,
    ''' e.g. "23 x __ = 69#23 x 3 = 69".
    ''' </summary>
    Public Shared Function Moltiplicazione99SenzaCambioTrovaSecondoTermine()
        Dim PrimoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        Do While ((PrimoTermine2Cifre * SecondoTermine1Cifra > 9) Or (SecondoTermine2Cifre * SecondoTermine1Cifra > 9))
            PrimoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine1Cifra = Int(Rnd() * 8) + 2
        Loop
        PrimoTermine = SecondoTermine2Cifre * 10 + PrimoTermine2Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaSecondoTermine(99)
    End Function

    ''' <summary>
    ''' Builds a two-digit factor times one digit with exactly one carry, from the units into the
    ''' tens, and a two-digit product.
    ''' </summary>
    Public Shared Function Moltiplicazione99ConCambioTrovaProdotto()
        Dim PrimoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine2Cifre As Integer = Int(Rnd() * 9) + 1
        ' The multiplier is drawn from 1 to 9 here, but 1 can never pass the loop because the
        ' units product must reach 10.
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 9) + 1
        ' In VB, * binds tighter than \, so units * multiplier \ 10 is the carry out of the units
        ' column. The loop runs until the units product is at least 10 and the tens product plus
        ' that carry stays at most 9. For example, 16 x 3 gives 18 with carry 1, then 1 x 3 + 1 =
        ' 4, so the product is 48.
        Do While (((PrimoTermine2Cifre * SecondoTermine1Cifra < 10)) Or ((SecondoTermine2Cifre * SecondoTermine1Cifra + PrimoTermine2Cifre * SecondoTermine1Cifra \ 10 > 9)))
            PrimoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine2Cifre = Int(Rnd() * 9) + 1
            SecondoTermine1Cifra = Int(Rnd() * 9) + 1
        Loop
        PrimoTermine = SecondoTermine2Cifre * 10 + PrimoTermine2Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function

    ''' <summary>
    ''' Builds a three-digit factor with digits 1 to 9 times a multiplier of 2 to 9, with no carry
    ''' in any column.
    ''' </summary>
    Public Shared Function Moltiplicazione999SenzaCambioTrovaProdotto()
        Dim PrimoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim TerzoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        ' For example, 312 x 3 gives 6, 3 and 9 column by column, so the product is 936. Any
        ' column product above 9 causes all four values to be redrawn.
        Do While ((PrimoTermine3Cifre * SecondoTermine1Cifra > 9) Or (SecondoTermine3Cifre * SecondoTermine1Cifra > 9) Or (TerzoTermine3Cifre * SecondoTermine1Cifra > 9))
            PrimoTermine3Cifre = Int(Rnd() * 9) + 1
            TerzoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine1Cifra = Int(Rnd() * 8) + 2
        Loop
        ' TerzoTermine3Cifre is the hundreds digit, SecondoTermine3Cifre the tens digit and
        ' PrimoTermine3Cifre the units digit.
        PrimoTermine = TerzoTermine3Cifre * 100 + SecondoTermine3Cifre * 10 + PrimoTermine3Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function
    ''' <summary>
    ''' Builds a three-digit exercise with a single carry, from the units into the tens. The tens
    ''' column plus that carry, and the hundreds column, must each stay at most 9.
    ''' </summary>
    Public Shared Function Moltiplicazione999CambioUnitaTrovaProdotto()
        Dim PrimoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim TerzoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        ' For example, 114 x 3 gives 12 in the units with carry 1, then 1 x 3 + 1 = 4 in the tens
        ' and 3 in the hundreds, so the product is 342.
        Do While ((PrimoTermine3Cifre * SecondoTermine1Cifra < 10) Or (SecondoTermine3Cifre * SecondoTermine1Cifra + PrimoTermine3Cifre * SecondoTermine1Cifra \ 10 > 9) Or (TerzoTermine3Cifre * SecondoTermine1Cifra > 9))
            PrimoTermine3Cifre = Int(Rnd() * 9) + 1
            TerzoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine3Cifre = Int(Rnd() * 9) + 1
            ' Redraws take the multiplier from 1 to 9, unlike the first draw of 2 to 9. A
            ' multiplier of 1 is always rejected, since the units product would stay below 10.
            SecondoTermine1Cifra = Int(Rnd() * 9) + 1
        Loop
        PrimoTermine = TerzoTermine3Cifre * 100 + SecondoTermine3Cifre * 10 + PrimoTermine3Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function

    ''' <summary>
    ''' Builds a three-digit exercise where only the tens column carries: the units product stays at
    ''' most 9, the tens product reaches 10, and the hundreds product plus the tens carry stays at
    ''' most 9.
    ''' </summary>
    Public Shared Function Moltiplicazione999CambioDecineTrovaProdotto()
        Dim PrimoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim TerzoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        ' For example, 141 x 3 gives 3 in the units, 12 in the tens with carry 1, and 3 + 1 = 4 in
        ' the hundreds, so the product is 423.
        Do While ((PrimoTermine3Cifre * SecondoTermine1Cifra > 9) Or (SecondoTermine3Cifre * SecondoTermine1Cifra < 10) Or (TerzoTermine3Cifre * SecondoTermine1Cifra + SecondoTermine3Cifre * SecondoTermine1Cifra \ 10 > 9))
            PrimoTermine3Cifre = Int(Rnd() * 9) + 1
            TerzoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine1Cifra = Int(Rnd() * 9) + 1
        Loop
        PrimoTermine = TerzoTermine3Cifre * 100 + SecondoTermine3Cifre * 10 + PrimoTermine3Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function

    ''' <summary>
    ''' Builds a three-digit exercise in which both the units and the tens columns carry. The
    ''' product is still a three-digit number, since the hundreds column plus its carry stays at
    ''' most 9.
    ''' </summary>
    Public Shared Function Moltiplicazione999SenzaCambioUnitaDecineTrovaProdotto()
        Dim PrimoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim TerzoTermine3Cifre As Integer = Int(Rnd() * 9) + 1
        Dim SecondoTermine1Cifra As Integer = Int(Rnd() * 8) + 2
        ' Both the units and tens products must reach 10; the hundreds product plus the carry of
        ' the tens column (its product plus the units carry) must stay at most 9. Example: 155 x 2
        ' gives 10, then 10+1 = 11, then 2+1 = 3, so 310.
        Do While ((PrimoTermine3Cifre * SecondoTermine1Cifra < 10) Or (SecondoTermine3Cifre * SecondoTermine1Cifra < 10) Or (TerzoTermine3Cifre * SecondoTermine1Cifra + (SecondoTermine3Cifre * SecondoTermine1Cifra + PrimoTermine3Cifre * SecondoTermine1Cifra \ 10) \ 10 > 9))
            PrimoTermine3Cifre = Int(Rnd() * 9) + 1
            TerzoTermine3Cifre = Int(Rnd() * 9) + 1
            SecondoTermine3Cifre = Int(Rnd() * 9) + 1
            ' As in the other carry cases, a redrawn multiplier of 1 can never satisfy the loop
            ' condition.
            SecondoTermine1Cifra = Int(Rnd() * 9) + 1
        Loop
        PrimoTermine = TerzoTermine3Cifre * 100 + SecondoTermine3Cifre * 10 + PrimoTermine3Cifre
        SecondoTermine = SecondoTermine1Cifra
        Prodotto = PrimoTermine * SecondoTermine
        Return StringaOperazioneTrovaProdotto(99)
    End Function

End Class
