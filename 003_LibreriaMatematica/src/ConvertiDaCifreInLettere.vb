Option Strict On
Option Explicit On
Imports System.Math

''' <summary>
''' Genera una stringa di testo pronunciabile partendo da un valore numerico inserito
''' </summary>
Public Class ConvertiDaCifreInLettere

  ''' <summary>
  ''' RisolviTerzina reads this flag. The format overloads set it before each conversion, and the
  ''' one-argument overloads use whatever value was set last.
  ''' </summary>
  Private Shared SpazioSeparatore As Boolean = False

  ''' <summary>
  ''' Genera una stringa di testo pronunciabile partendo da un valore numerico inserito.
  ''' </summary>
  ''' <param name="Numero">Numero da convertire</param>
  ''' <remarks>Può gestire numeri interi fino all'ordine di grandezza dei miliardi di miliardi.
  ''' La parte decimale viene aggiunta dopo la congiunzione "e"</remarks>
  Public Shared Function NumeroInLettere(ByVal Numero As Decimal) As String
    Dim Stringa As String = ""
    Dim StrNumero As String = Numero.ToString("G21")

    ' With G21, an integer part longer than 21 digits is written in exponent form. That many
    ' digits would not fit in the seven groups of three.
    Dim IdxExp As Short = CShort(StrNumero.IndexOf("E"))
    If IdxExp <> -1 Then Throw New OverflowException("Numero troppo lungo per essere convertito")


    Dim ParteDecimale As Decimal = Numero - Truncate(Numero)
    If ParteDecimale > 0 Then
      'risolvi la parte decimale
      StrNumero = ParteDecimale.ToString().Substring(2)
      ' Each zero in front of the decimals is read as "Zero", so 12.05 gives "Dodici e ZeroCinque".
      Stringa = NumeroInLettere(Truncate(Numero)) & " e " & StrNumero.Substring(0, StrNumero.Length - StrNumero.TrimStart("0"c).Length).Replace("0", If(SpazioSeparatore, " Zero", "Zero")) & NumeroInLettere(Decimal.Parse(StrNumero))
    Else
      'risolvi la parte intera
      If Numero = 0 Then
        Stringa = "zero"
      Else
        ' Twenty-one digits make seven groups of three, and Progr runs from 1 to 7 in step with
        ' the group names in GruppoInParola. For example, 1500 gives "Mille" from group 6 and
        ' "Cinquecento" from group 7.
        StrNumero = StrNumero.PadLeft(21, "0"c)
        Dim Idx As Short = 0
        Dim Progr As Byte
        Do
          Progr += CByte(1)
          Dim Terzina As String = StrNumero.Substring(Idx, 3)

          ' Zero groups are skipped so no bare group name such as "mila" is emitted. In the spaced
          ' formats a group of 1 after another group gets the separator that RisolviTerzina gives
          ' the others, so 2001000 gives " Duemilioni Mille".
          If CInt(Terzina) > 0 Then
            If SpazioSeparatore And Stringa <> "" And CInt(Terzina) = 1 Then Stringa &= " "
            Stringa &= RisolviTerzina(Terzina) & GruppoInParola(Progr, CInt(Terzina) = 1)
          End If
          Idx += 3S
        Loop While Idx <= 18
      End If
    End If

    Return Stringa
  End Function

  ''' <summary>
  ''' Trasforma le cifre contenute in una stringa in parole 
  ''' </summary>
  ''' <param name="Cifre">Le tre cifre corrispondenti ad un raggruppamento di tre ordini di grandezza.
  ''' (es.Milioni,Mille,Unità )
  ''' </param>
  ''' <returns>Le cifre convertite in parole</returns>
  Private Shared Function RisolviTerzina(ByVal Cifre As String) As String
    ' A group of exactly 1 is spelled by GruppoInParola ("Mille", "Unmilione", "Uno"), so
    ' nothing is returned here.
    If Int32.Parse(Cifre) = 1 Then
      Return ""
    End If

    Dim Ris As String = ""
    Dim Ctr, Dce, Unt As Byte
    Ctr = CByte(Cifre.Substring(0, 1))
    Dce = CByte(Cifre.Substring(1, 1))
    Unt = CByte(Cifre.Substring(2, 1))
    Dim StrCento As String = "cento"
    If Ctr = 1 Then Ris = StrCento
    If Ctr > 1 Then Ris = NumeroInParola(Ctr) & StrCento
    If Dce > 0 Then StrCento = NumeroInParola(CByte(Dce * 10))
    ' Before "uno" and "otto" the tens word loses its last vowel, so 21 is "ventuno" and 28 is
    ' "ventotto".
    If Dce > 1 And (Unt = 1 Or Unt = 8) Then
      'elimina la vocale finale
      Ris &= Left(StrCento, StrCento.Length - 1)
    ElseIf Dce > 1 And Unt > 1 Then
      Ris &= StrCento
    ElseIf Dce > 0 Then
      ' This branch covers ten to nineteen and whole tens. Unt is cleared so the unit is not
      ' added again below.
      Ris &= NumeroInParola(CByte(Dce * 10 + Unt))
      Unt = 0
    End If

    If Unt > 0 Then Ris &= NumeroInParola(Unt)
    ' Ris is never empty here, because zero groups and groups equal to 1 never reach this point.
    ' TestoCapitalizzato needs at least one character.
    If SpazioSeparatore Then
      Return " " & TestoCapitalizzato(Ris)
    Else
      Return TestoCapitalizzato(Ris)
    End If
  End Function

  ''' <summary>
  ''' Trasforma una cifra singola in parola, ma solo se inferiore a 100
  ''' </summary>
  ''' <param name="Cifra">La cifra da trasformare</param>
  ''' <returns>La parola rappresentante il numero passato</returns>
  Private Shared Function NumeroInParola(ByVal Cifra As Byte) As String
    If Cifra <= 19 Then
      Return CStr(Choose(Cifra, "uno", "due", "tre", "quattro", "cinque", "sei", "sette",
                        "otto", "nove", "dieci", "undici", "dodici", "tredici",
                        "quattordici", "quindici", "sedici", "diciassette", "diciotto", "diciannove"))
    Else
      ' Above 19, only whole tens from 20 to 90 arrive here, so Cifra / 10 is a whole index from
      ' 2 to 9. The empty first entry keeps the positions aligned.
      Return CStr(Choose(Cifra / 10, "", "venti", "trenta", "quaranta",
                  "cinquanta", "sessanta", "settanta", "ottanta", "novanta"))
    End If
  End Function

  ''' <summary>
  ''' Trasforma un gruppo di tre cifre in una parola corrisposndente al suo valore
  ''' </summary>
  ''' <param name="Grp">Indicazione del gruppo di tre cifre relativo (da 1 per i miliardi di miliardi a 7 per le unità)</param>
  ''' <param name="Uno">Indica se sostituire il veore numerico 1 con la forma in lettere</param>
  ''' <returns>La rapprosentazione in lettere delle unità appartenenti al gruppo</returns>
  Private Shared Function GruppoInParola(ByVal Grp As Byte, ByVal Uno As Boolean) As String
    If Uno = True Then
      ' Grp runs from 1 (miliardi di miliardi) to 7 (units), matching Progr.
      Return CStr(Choose(Grp, "Unmiliardodimiliardi", "Unmilionedimiliardi", "Millemiliardi",
                         "Unmiliardo", "Unmilione", "Mille", "Uno"))
    Else
      Return CStr(Choose(Grp, "miliardidimiliardi", "milionidimiliardi", "milamiliardi",
                         "miliardi", "milioni", "mila", ""))
    End If
  End Function

  ''' <summary>
  ''' Genera una stringa di testo pronunciabile partendo da un valore numerico inserito
  ''' in base al modello specificato
  ''' </summary>
  ''' <returns>La stringa rappresentante il numero passato</returns>
  ''' <remarks>Può gestire numeri interi fino all'ordine di grandezza dei miliardi di miliardi.</remarks>
  Public Shared Function NumeroInLettere(ByVal Numero As Decimal, ByVal FormatoDiOutput As EnumFormatoNumeroInLettere) As String
    Select Case FormatoDiOutput
      Case EnumFormatoNumeroInLettere.Maiuscolo
        SpazioSeparatore = False
        Return NumeroInLettere(Numero).ToUpper
      Case EnumFormatoNumeroInLettere.Capitalizzato
        SpazioSeparatore = False
        ' Each group starts upper case, so this leaves only the first letter upper case:
        ' "MilleCinquecento" becomes "Millecinquecento".
        Return TestoCapitalizzato(NumeroInLettere(Numero))
      Case EnumFormatoNumeroInLettere.Minuscolo
        SpazioSeparatore = False
        Return NumeroInLettere(Numero).ToLower
      Case EnumFormatoNumeroInLettere.SpaziatoMaiuscolo
        SpazioSeparatore = True
        Return NumeroInLettere(Numero).ToUpper
      Case EnumFormatoNumeroInLettere.SpaziatoMinuscolo
        SpazioSeparatore = True
        Return NumeroInLettere(Numero).ToLower
    End Select
    ' This is reached only for a value outside the enum.
    Return ""
  End Function

  Public Shared Function EuroInLettere(ByVal Numero As Decimal) As String

    Dim Stringa As String = ""
    Dim StrNumero As String = Numero.ToString("G21")

    Dim IdxExp As Short = CShort(StrNumero.IndexOf("E"))
    If IdxExp <> -1 Then Throw New OverflowException()

    Dim ParteDecimale As Decimal = Numero - Truncate(Numero)
    If ParteDecimale > 0 Then
      'risolvi la parte decimale
      ' Trailing zeros are dropped first, so 0.500 counts as 0.5.
      StrNumero = ParteDecimale.ToString().Substring(2).TrimEnd("0"c)
      ' Only cents are allowed. A single digit is padded, so 12.5 gives "Dodici/50".
      If StrNumero.Length > 2 Then Throw New NotSupportedException("I decimali non possono essere più di due")
      StrNumero = StrNumero.PadRight(2, "0"c)
      Stringa = NumeroInLettere(Truncate(Numero)) & "/" & StrNumero
    Else
      ' Whole amounts always end in "/00".
      Stringa = NumeroInLettere(Truncate(Numero)) & "/00"
    End If

    Return Stringa
  End Function

  Public Shared Function EuroInLettere(ByVal numero As Decimal, ByVal FormatoDiOutput As EnumFormatoNumeroInLettere) As String
    Select Case FormatoDiOutput
      Case EnumFormatoNumeroInLettere.Maiuscolo
        SpazioSeparatore = False
        Return EuroInLettere(numero).ToUpper()
      Case EnumFormatoNumeroInLettere.Capitalizzato
        SpazioSeparatore = False
        Return TestoCapitalizzato(EuroInLettere(numero))
      Case EnumFormatoNumeroInLettere.Minuscolo
        SpazioSeparatore = False
        Return EuroInLettere(numero).ToLower
      Case EnumFormatoNumeroInLettere.SpaziatoMaiuscolo
        SpazioSeparatore = True
        Return EuroInLettere(numero).ToUpper
      Case EnumFormatoNumeroInLettere.SpaziatoMinuscolo
        SpazioSeparatore = True
        Return EuroInLettere(numero).ToLower
    End Select
    Return ""
  End Function

  ''' <summary>
  ''' Trasforma un testo in formato capitalizzato, cioè un formato in cui la sola prima lettera è maiuscola
  ''' </summary>
  ''' <param name="Stringa">Il testo da modificare</param>
  ''' <returns>Il testo con la sola prima lettera maiuscola</returns>
  Private Shared Function TestoCapitalizzato(ByVal Stringa As String) As String
    ' This needs at least one character.
    Return Stringa.Substring(0, 1).ToUpper & Stringa.Substring(1).ToLower

  End Function

  ''' <summary>
  ''' Identifica il formato dele cifre, una volta tradotte in lettere
  ''' </summary>
  Public Enum EnumFormatoNumeroInLettere As Byte
    ''' <summary>Le lettere sono maiuscole e attaccate</summary>
    Maiuscolo = 0
    ''' <summary>le lettere sono minuscole e attaccate</summary>
    Minuscolo = 1
    ''' <summary>La prima lettera è maiuscola, le altre minuscole, e non è prevista spaziatura</summary>
    Capitalizzato = 2
    ''' <summary>Le lettere sono maiuscole e spaziate</summary>
    SpaziatoMaiuscolo = 3
    ''' <summary>Le lettere sono minuscole e spaziate</summary>
    SpaziatoMinuscolo = 4
  End Enum
End Class
