' Holds the shared operands and the text building for every subtraction generator of the class,
' plus generators that draw numbers up to a given maximum. Each generator first writes Minuendo,
' Sottraendo and Resto, then builds the exercise with one of the three replaced by underscores. It
' joins the exercise, a "#" and the solved operation into one string, e.g. "53 - 27 = ___#53 - 27
' = 26". The fields must be set before formatting, because the formatting reads only them.
Partial Public Class CreaSottrazioniNumeriInteri
    ''' <summary>
    ''' These fields are shared by every generator of the partial class, so each call overwrites
    ''' them, and formatting uses whatever the last generator wrote.
    ''' </summary>
    Private Shared Minuendo% = 0
    Private Shared Sottraendo% = 0
    Private Shared Resto% = 0
    '
    Private Shared Function Lineette(ByVal NumeroMassimo As Integer) As String
        ' Returns one underscore per character of NumeroMassimo written as text, e.g. three for
        ' 999 and four for 1000, so the blank is as wide as the largest number allowed.
        Dim K%, NumCifre%
        NumCifre = NumeroMassimo.ToString.Trim.Length
        Lineette = ""
        For K = 1 To NumCifre
            Lineette = Lineette & "_"
        Next K
    End Function
    '
    Private Shared Sub CreaSottrazione(ByVal NumeroMassimo As Integer)
        ' Minuendo runs 0 to NumeroMassimo and Sottraendo 0 to Minuendo, so Resto is never below
        ' zero; e.g. NumeroMassimo 20 may give 14 - 9 = 5.
        Minuendo = Int(Rnd() * (NumeroMassimo + 1))
        Sottraendo = Int(Rnd() * (Minuendo + 1))
        Resto = Minuendo - Sottraendo
    End Sub
    '
    Private Shared Function StringaOperazioneTrovaResto(ByVal NumeroMassimo As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        ' Format puts a space before each thousands group and prints 0 for zero, and Trim drops
        ' the spaces left by unused placeholders, so 1234 becomes "1 234".
        StrOperazione = Format(Minuendo, "### ### ##0").Trim & " - "
        ' The Resto blank comes from Lineette(NumeroMassimo); callers that pass 999 get three
        ' underscores.
        StrOperazione = StrOperazione & Format(Sottraendo, "### ### ##0").Trim & " = " & Lineette(NumeroMassimo)
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        ' The exercise sits before the "#" and its full solution after it.
        StringaOperazioneTrovaResto = StrOperazione & "#" & StrSoluzione
    End Function
    '
    Public Shared Function TrovaResto(ByVal NumeroMassimo As Integer) As String
        ' CreaSottrazione must run first, because the formatting only reads the fields it fills.
        Call CreaSottrazione(NumeroMassimo)
        TrovaResto = StringaOperazioneTrovaResto(NumeroMassimo)
    End Function
    '
    Public Shared Function TrovaSottraendo(ByVal NumeroMassimo As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Call CreaSottrazione(NumeroMassimo)
        ' Same draw as TrovaResto, but the Sottraendo is blanked, e.g. "14 - __ = 5#14 - 9 = 5"
        ' for NumeroMassimo 20.
        StrOperazione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrOperazione = StrOperazione & Lineette(NumeroMassimo) & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TrovaSottraendo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    Public Shared Function TrovaMinuendo(ByVal NumeroMassimo As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Call CreaSottrazione(NumeroMassimo)
        ' The Minuendo is the blank, so the exercise starts with the underscores, e.g. "__ - 9 =
        ' 5#14 - 9 = 5".
        StrOperazione = Lineette(NumeroMassimo) & " - "
        StrOperazione = StrOperazione & Format(Sottraendo, "### ### ##0").Trim & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TrovaMinuendo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    ' Levare sempre lo stesso numero da numeri diversi
    ' NumeroMassimo è il massimo numero da cui togliere
    ' NumeroDaTogliere è il numero che bisogna sottrarre
    Public Shared Function TogliSempreIdenticoNumeroTrovaResto(ByVal NumeroMassimo As Integer, ByVal NumeroDaTogliere As Integer) As String
        ' Minuendo is drawn from NumeroDaTogliere to NumeroMassimo, so the fixed Sottraendo never
        ' exceeds it; e.g. 20 and 7 give Int(Rnd * 14) + 7, that is 7 to 20, and Resto from 0 to
        ' 13.
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroDaTogliere + 1)) + NumeroDaTogliere
        Sottraendo = NumeroDaTogliere
        Resto = Minuendo - Sottraendo
        ' The blank width comes from 999, not from NumeroMassimo.
        TogliSempreIdenticoNumeroTrovaResto = StringaOperazioneTrovaResto(999)
    End Function
    '
    Public Shared Function TogliSempreIdenticoNumeroTrovaSottraendo(ByVal NumeroMassimo As Integer, ByVal NumeroDaTogliere As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroDaTogliere + 1)) + NumeroDaTogliere
        Sottraendo = NumeroDaTogliere
        Resto = Minuendo - Sottraendo
        StrOperazione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrOperazione = StrOperazione & Lineette(NumeroMassimo) & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TogliSempreIdenticoNumeroTrovaSottraendo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    Public Shared Function TogliSempreIdenticoNumeroTrovaMinuendo(ByVal NumeroMassimo As Integer, ByVal NumeroDaTogliere As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroDaTogliere + 1)) + NumeroDaTogliere
        Sottraendo = NumeroDaTogliere
        Resto = Minuendo - Sottraendo
        StrOperazione = Lineette(NumeroMassimo) & " - "
        StrOperazione = StrOperazione & Format(Sottraendo, "### ### ##0").Trim & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TogliSempreIdenticoNumeroTrovaMinuendo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    ' Levare numeri diversi a cifra uguale da uno stesso numero
    ' NumeroDalQualeTogliere è il numero che rimane fisso
    ' Numeri da Togliere sono tra 0 ed il Numero Massimo
    Public Shared Function TogliSempreDaIdenticoNumeroTrovaResto(ByVal NumeroDalQualeTogliere As Integer) As String
        ' NumeroMassimo è NumeroDalQualeTogliere
        Minuendo = NumeroDalQualeTogliere
        ' Minuendo stays at the argument and Sottraendo ranges from 0 to it, e.g. 12 gives 12 - 0
        ' up to 12 - 12.
        Sottraendo = Int(Rnd() * (Minuendo + 1))
        Resto = Minuendo - Sottraendo
        TogliSempreDaIdenticoNumeroTrovaResto = StringaOperazioneTrovaResto(999)
    End Function
    '
    Public Shared Function TogliSempreDaIdenticoNumeroTrovaSottraendo(ByVal NumeroDalQualeTogliere As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        ' NumeroMassimo è NumeroDalQualeTogliere
        Minuendo = NumeroDalQualeTogliere
        Sottraendo = Int(Rnd() * (Minuendo + 1))
        Resto = Minuendo - Sottraendo
        StrOperazione = Format(Minuendo, "### ### ##0").Trim & " - "
        ' Here the blank is sized on the fixed Minuendo itself.
        StrOperazione = StrOperazione & Lineette(NumeroDalQualeTogliere) & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TogliSempreDaIdenticoNumeroTrovaSottraendo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    ' Trovare il Resto con Sottraendo mai più grande di ...
    Public Shared Function TrovaRestoSottraendoMassimo(ByVal NumeroMassimo As Integer, ByVal NumeroMassimoSottraendo As Integer) As String
        ' Minuendo starts at NumeroMassimoSottraendo and Sottraendo is at most that value, so
        ' Resto is never negative; e.g. 50 and 9 give a Minuendo from 9 to 50 and a Sottraendo
        ' from 0 to 9. These ranges hold when NumeroMassimo is at least NumeroMassimoSottraendo.
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroMassimoSottraendo + 1)) + NumeroMassimoSottraendo
        Sottraendo = Int(Rnd() * (NumeroMassimoSottraendo + 1))
        Resto = Minuendo - Sottraendo
        TrovaRestoSottraendoMassimo = StringaOperazioneTrovaResto(999)
    End Function
    '
    Public Shared Function TrovaSottraendoSottraendoMassimo(ByVal NumeroMassimo As Integer, ByVal NumeroMassimoSottraendo As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroMassimoSottraendo + 1)) + NumeroMassimoSottraendo
        Sottraendo = Int(Rnd() * (NumeroMassimoSottraendo + 1))
        Resto = Minuendo - Sottraendo
        StrOperazione = Format(Minuendo, "### ### ##0").Trim & " - "
        ' The Sottraendo blank is sized on NumeroMassimo, as is the Minuendo blank in
        ' TrovaMinuendoSottraendoMassimo.
        StrOperazione = StrOperazione & Lineette(NumeroMassimo) & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TrovaSottraendoSottraendoMassimo = StrOperazione & "#" & StrSoluzione
    End Function
    '
    Public Shared Function TrovaMinuendoSottraendoMassimo(ByVal NumeroMassimo As Integer, ByVal NumeroMassimoSottraendo As Integer) As String
        Dim StrOperazione$, StrSoluzione$
        Minuendo = Int(Rnd() * (NumeroMassimo - NumeroMassimoSottraendo + 1)) + NumeroMassimoSottraendo
        Sottraendo = Int(Rnd() * (NumeroMassimoSottraendo + 1))
        Resto = Minuendo - Sottraendo
        StrOperazione = Lineette(NumeroMassimo) & " - "
        StrOperazione = StrOperazione & Format(Sottraendo, "### ### ##0").Trim & " = " & Format(Resto, "### ### ##0").Trim
        StrSoluzione = Format(Minuendo, "### ### ##0").Trim & " - "
        StrSoluzione = StrSoluzione & Format(Sottraendo, "### ### ##0").Trim & " = "
        StrSoluzione = StrSoluzione & Format(Resto, "### ### ##0").Trim
        TrovaMinuendoSottraendoMassimo = StrOperazione & "#" & StrSoluzione
    End Function
    '
End Class
