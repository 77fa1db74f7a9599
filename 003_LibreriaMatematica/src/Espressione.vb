''' <summary>
''' Builds random arithmetic exercises from the number in Risultato. CreaEspressione starts from
''' that number alone and runs Livello rounds; each round picks one number in the text and replaces
''' it with an addition, subtraction, multiplication or division group that evaluates to it. The
''' four builder functions make these groups and return "***" when they find no fitting operands.
''' The characters next to the chosen number decide which operations may replace it and whether the
''' group gets round brackets, and any candidate that nests four deep is thrown away.
''' InserisciParentesiEsatte then turns some outer round pairs into square and curly ones,
''' NuovaEspressione shows the result in Label1, and CorreggiEspressione maps the brackets back to
''' round.
''' </summary>
Public Class Espressione

    ''' <summary>
    ''' CreaEspressione starts its text from this number, so the finished expression is built around
    ''' this value.
    ''' </summary>
    Private m_Risultato As Integer = 3
    ''' <summary>
    ''' This is the number of rounds in CreaEspressione; each round adds one operation, so with the
    ''' default of 4 the text gains four operations.
    ''' </summary>
    Private m_Livello As Integer = 4

    Public Property Risultato() As Integer
        Get
            Return m_Risultato
        End Get
        Set(ByVal value As Integer)
            m_Risultato = value
        End Set
    End Property

    Public Property Livello() As Integer
        Get
            Return m_Livello
        End Get
        Set(ByVal value As Integer)
            m_Livello = value
        End Set
    End Property


    Public Sub NuovaEspressione()
        Label1.Text = CreaEspressione()
    End Sub


    Public Function CreaEspressione() As String
        Dim Cifra1 As Integer
        Dim TerzoLivello As String
        Dim Gruppo As String = ""
        ' The "|" markers make sure the backward and forward digit scans below always reach a
        ' non-digit, so i1 is at least 2 and i3 ends before the last character. The markers are
        ' removed after the last round.
        Dim Espr As String = "|" & Format(Risultato) & "|"
        Dim CifraSinistra As String
        Dim CifraDestra As String
        Dim Resto As String
        Dim Op As Integer
        Dim PSN As Integer
        Dim PDN As Integer
        Dim Ok As Integer
        Dim Valido As Integer
        Dim Primo As String
        Dim Nr As Integer
        Dim Tipo As Integer
        Dim SeParentesi As Boolean

        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim i4 As Integer
        Dim Liv As Integer
        Dim Ciclo As Integer

        ' A round ends only when a pick gives a valid group whose bracket depth stays below 4; a
        ' failed or too-deep pick goes back to drawing a new position.
        For Ciclo = 1 To Livello

            Do
                Do
                    Ok = 0
                    ' The scan starts at Nr+1 and takes the first number whose digits reach past
                    ' Nr. It steps back to its first digit (i1) and stops at the next non-digit to
                    ' set its last digit (i3); if no digit lies after Nr, Ok stays 0 and a new
                    ' position is drawn. Example: in "|20-17|", Nr=2 starts at "0", steps back to
                    ' i1=2 and ends at i3=3, picking 20.
                    Nr = Int(Rnd(1) * Len(Espr)) + 1
                    For i2 = Nr + 1 To Len(Espr)
                        Primo = Mid(Espr, i2, 1)
                        If (Primo >= "0" And Primo <= "9") Then
                            Ok = 1
                            For i4 = i2 To 1 Step -1
                                If Mid(Espr, i4, 1) < "0" Or Mid(Espr, i4, 1) > "9" Then
                                    i1 = i4 + 1
                                    Exit For
                                End If
                            Next i4

                        Else
                            If Ok = 1 Then
                                i3 = i2 - 1
                                Exit For
                            End If
                        End If
                    Next i2
                Loop Until Ok = 1

                ' Cifra1 is the chosen number, and the characters just outside it form the
                ' two-character key after the mapping below.
                Cifra1 = Val(Mid(Espr, i1, i3 - i1 + 1))
                CifraSinistra = Mid(Espr, i1 - 1, 1)
                CifraDestra = Mid(Espr, i3 + 1, 1)

                ' The start or end of the text, or a bracket, counts as "0", so a number with no
                ' operator beside it gives the key "00".
                If CifraSinistra = "|" Or CifraSinistra = "(" Then CifraSinistra = "0"
                If CifraDestra = "|" Or CifraDestra = ")" Then CifraDestra = "0"


                Resto = Mid(Espr, 1, i1 - 1)
                TerzoLivello = Mid(Espr, i3 + 1)
                ' The key sets one code per operation: Op for addition, PSN for subtraction, PDN
                ' for multiplication and Liv for division. A code of 0 forbids that operation
                ' here, 1 allows it bare and 2 allows it wrapped in round brackets. Example: in
                ' "8/x" the key for x is "/0", so division is forbidden and the other three must
                ' be bracketed, giving e.g. "8/(2*3)".
                Select Case CifraSinistra & CifraDestra

                    Case "00" : Op = 1 : PSN = 1 : PDN = 1 : Liv = 1
                    Case "0+" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "0-" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "0*" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0
                    Case "0/" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0

                    Case "+0" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "++" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "+-" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "+*" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0
                    Case "+/" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0

                    Case "-0" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "-+" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "--" : Op = 0 : PSN = 0 : PDN = 1 : Liv = 1
                    Case "-*" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 2
                    Case "-/" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0

                    Case "*0" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0
                    Case "*+" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 2
                    Case "*-" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 2
                    Case "**" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 2
                    Case "*/" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0

                    Case "/0" : Op = 2 : PSN = 2 : PDN = 2 : Liv = 0
                    Case "/+" : Op = 2 : PSN = 2 : PDN = 2 : Liv = 0
                    Case "/-" : Op = 2 : PSN = 2 : PDN = 2 : Liv = 0
                    Case "/*" : Op = 2 : PSN = 2 : PDN = 0 : Liv = 0
                    Case "//" : Op = 2 : PSN = 2 : PDN = 2 : Liv = 0

                End Select


                ' Tipo picks one of the four operations at random; if that operation's code is 0
                ' or its builder returns "***", Valido stays 0 and the round retries.
                Tipo = Int(Rnd(1) * 4) + 1
                Valido = 0

                Select Case Tipo

                    Case 1  '                 ADDIZIONE

                        If Op > 0 Then
                            If Op = 1 Then SeParentesi = False
                            If Op = 2 Then SeParentesi = True

                            Gruppo = CreaUnaAddizione(Cifra1, SeParentesi)

                            If Gruppo <> "***" Then
                                Valido = 1
                            End If
                        End If

                    Case 2  '                 SOTTRAZIONE

                        If PSN > 0 Then
                            If PSN = 1 Then SeParentesi = False
                            If PSN = 2 Then SeParentesi = True

                            Gruppo = CreaUnaSottrazione(Cifra1, SeParentesi)

                            If Gruppo <> "***" Then
                                Valido = 1
                            End If

                        End If

                    Case 3  '                 MOLTIPLICAZIONE

                        If PDN > 0 Then
                            If PDN = 1 Then SeParentesi = False
                            If PDN = 2 Then SeParentesi = True

                            Gruppo = CreaUnaMoltiplicazione(Cifra1, SeParentesi)

                            If Gruppo <> "***" Then
                                Valido = 1
                            End If

                        End If

                    Case 4  '                 DIVISIONE
                        If Liv > 0 Then
                            If Liv = 1 Then SeParentesi = False
                            If Liv = 2 Then SeParentesi = True

                            Gruppo = CreaUnaDivisione(Cifra1, SeParentesi)

                            If Gruppo <> "***" Then
                                Valido = 1
                            End If
                        End If
                End Select

                If Valido = 1 Then
                    Dim G As Integer
                    Dim P As Integer

                    P = 0
                    G = 0
                    Dim I As Integer

                    Dim CC As String = Resto & Gruppo & TerzoLivello

                    ' P ends as the highest running count of "(" minus ")"; for example
                    ' "((1+2)*3)-4" reaches 2.
                    For I = 1 To Len(CC)
                        If Mid(CC, I, 1) = "(" Then G = G + 1
                        If Mid(CC, I, 1) = ")" Then G = G - 1
                        If G > P Then P = G
                    Next I
                    ' This keeps nesting at most 3 deep, which matches the three bracket kinds
                    ' InserisciParentesiEsatte uses.
                    If P < 4 Then
                        Exit Do
                    End If
                End If
            Loop

            ' Resto and TerzoLivello are the text before and after the replaced number, so only
            ' that number changes in this round.
            Espr = Resto & Gruppo & TerzoLivello

        Next Ciclo

        ' This drops the leading and trailing "|" markers before the brackets are relabelled.
        Espr = Mid(Espr, 2, Len(Espr) - 2)
        Espr = InserisciParentesiEsatte(Espr)

        CreaEspressione = Espr & " = "

    End Function


    ''' <summary>
    ''' Builds "Dif-Ris" with Dif - Ris = Resto. Dif is drawn from Resto+13 to Resto+42, so Ris is
    ''' 13 to 42, and a pair is accepted only if Dif is below 100. For Resto of 87 or more no draw
    ''' passes, and "***" is returned. Example: Resto 3 with a draw of 4 gives Dif 20 and "20-17".
    ''' </summary>
    Public Function CreaUnaSottrazione(ByVal Resto As Integer, ByVal SeParentesi As Boolean) As String

        Dim Gruppo As String = "***"

        Dim P As Integer

        Dim Ris As Integer
        Dim Qt As Integer
        Dim Dif As Integer

        For Qt = 1 To 100

            Dif = Int(Rnd(1) * 30) + Resto + 13
            Ris = Dif - Resto

            If Dif < 100 Then
                Gruppo = Format(Dif) & "-" & Format(Ris)
                Exit For
            End If
        Next Qt

        Dim P1 As String
        If Gruppo <> "***" Then
            If SeParentesi = True Then
                For Qt = 1 To Len(Gruppo)
                    P1 = Mid(Gruppo, Qt, 1)
                    If P1 = "(" Then P = P + 1
                Next Qt
                Gruppo = "(" & Gruppo & ")"
            End If
        End If
        CreaUnaSottrazione = Gruppo

    End Function

    ''' <summary>
    ''' Builds "Ris/Div" with Ris = Quoto*Div, where Div runs from 2 to 11 and Ris must stay below
    ''' 100. Ris equals Div only when Quoto is 1, so 1 always yields "***", and a Quoto of 50 or
    ''' more never fits under 100. Example: Quoto 7 with Div 3 gives "21/3".
    ''' </summary>
    Public Function CreaUnaDivisione(ByVal Quoto As Integer, ByVal SeParentesi As Boolean) As String

        Dim Gruppo As String = "***"

        Dim Qt As Integer
        Dim Div As Integer
        Dim Ris As Integer

        For Qt = 1 To 400
            Div = Int(Rnd(1) * 10) + 2
            Ris = Quoto * Div
            If Ris < 100 And (Ris <> Div) Then
                Gruppo = Format(Ris) & "/" & Format(Div)
                Exit For
            End If
        Next Qt

        If Gruppo <> "***" Then
            If SeParentesi = True Then
                Gruppo = "(" & Gruppo & ")"
            End If
        End If
        CreaUnaDivisione = Gruppo

    End Function


    ''' <summary>
    ''' Fat1 runs from 2 up to about half of Prodotto and is kept only when Prodotto / Fat1 is
    ''' whole. Example: 12 with Fat1 3 gives "3*4". For a prime of 5 or more, no Fat1 in that range
    ''' divides it, so "***" comes back; 2 can only give "2*1", and 3 can only give "3*1".
    ''' </summary>
    Public Function CreaUnaMoltiplicazione(ByVal Prodotto As Integer, ByVal SeParentesi As Boolean) As String

        Dim Gruppo As String = "***"

        Dim Qt As Integer
        Dim Fat1 As Double
        Dim Fat2 As Double

        For Qt = 1 To 200
            Fat1 = Int(Rnd(1) * (Prodotto / 2)) + 2
            Fat2 = Prodotto / Fat1
            If Fat2 = Int(Fat2) Then
                Gruppo = Format(Fat1) & "*" & Format(Fat2)
                Exit For
            End If
        Next Qt

        If Gruppo <> "***" Then
            If SeParentesi = True Then
                Gruppo = "(" & Gruppo & ")"
            End If
        End If
        CreaUnaMoltiplicazione = Gruppo

    End Function

    Public Function CreaUnaAddizione(ByVal Somma As Integer, ByVal SeParentesi As Boolean) As String

        Dim Gruppo As String = "***"

        Dim Qt As Integer
        Dim Addendo1 As Integer
        Dim Addendo2 As Integer

        For Qt = 1 To 100

            ' Addendo1 is drawn from about a fifth to four fifths of Somma, and Addendo2 is the
            ' rest. Equal or zero addends are rejected, so 0, 1 and 2 always give "***". Example:
            ' Somma 20 draws from 4 to 15, and 7 gives "7+13".
            Addendo1 = Int(Rnd(1) * (Somma * 3 / 5) + Somma / 5)
            Addendo2 = Somma - Addendo1

            If Addendo1 <> Addendo2 And Addendo1 <> 0 And Addendo2 <> 0 Then
                Gruppo = Format(Addendo1) & "+" & Format(Addendo2)
                Exit For
            End If
        Next Qt

        If Gruppo <> "***" Then
            If SeParentesi = True Then
                Gruppo = "(" & Gruppo & ")"
            End If
        End If
        CreaUnaAddizione = Gruppo

    End Function


    ''' <summary>
    ''' Lists each bracket in order, with its kind in P and its position in N, then relabels pairs
    ''' by overwriting characters in place with the Mid statement. Each pass converts at most one
    ''' pair before Exit For.
    ''' </summary>
    Public Function InserisciParentesiEsatte(ByVal EspressioneConParentesiTonde As String) As String

        Dim Espr1 As String
        Dim I As Integer
        Dim Qt As Integer
        ' Room for a mark on every character and the empty slot after the last one; index 0 is
        ' not used.
        Dim P(Len(EspressioneConParentesiTonde) + 1) As String
        Dim N(Len(EspressioneConParentesiTonde) + 1) As Integer

        Dim Pt As Integer
        For I = 1 To UBound(P)

            P(I) = ""
            N(I) = 0

        Next I
        Qt = 0

        For I = 1 To Len(EspressioneConParentesiTonde)

            Espr1 = Mid(EspressioneConParentesiTonde, I, 1)

            If Espr1 = "(" Then
                Qt = Qt + 1
                P(Qt) = "aperta"  '  carica i tipi di parentesi e loro posizione
                N(Qt) = I
            End If

            If Espr1 = ")" Then
                Qt = Qt + 1
                P(Qt) = "chiusa"
                N(Qt) = I
            End If

        Next I

        ' una coppia di parentesi in sequenza

        For I = 1 To Qt

            ' An open directly followed by a close in the list is an innermost pair, and blanking
            ' both entries keeps it round and hidden from the later passes.
            If P(I) = "aperta" And P(I + 1) = "chiusa" Then
                P(I) = ""
                P(I + 1) = ""
            End If

        Next I


        Pt = 0
        ' Pairs the first remaining close with the nearest open before it and makes them square.
        ' Example: "(2+(3*4))-5" lists open, open, close, close; the middle two were blanked, so
        ' entries 1 and 4 become "[" and "]", giving "[2+(3*4)]-5".
        For I = 1 To Qt
            If P(I) = "aperta" Then
                Pt = I

            End If

            If P(I) = "chiusa" Then

                Mid(EspressioneConParentesiTonde, N(Pt), 1) = "["
                Mid(EspressioneConParentesiTonde, N(I), 1) = "]"


                P(Pt) = "quadre"
                P(I) = "quadre"

                Exit For

            End If

        Next I

        Pt = 0
        ' A square-marked entry resets Pt, so an open bracket that encloses an existing square
        ' pair is not matched and is left for the curly passes. This pass and the next each add at
        ' most one more square pair around brackets that are still round.
        For I = 1 To Qt

            If P(I) = "quadre" Then
                Pt = 0
            End If

            If P(I) = "aperta" Then
                Pt = I

            End If

            If P(I) = "chiusa" And Pt > 0 Then

                Mid(EspressioneConParentesiTonde, N(Pt), 1) = "["
                Mid(EspressioneConParentesiTonde, N(I), 1) = "]"


                P(Pt) = "quadre"
                P(I) = "quadre"

                Exit For

            End If

        Next I

        Pt = 0

        For I = 1 To Qt

            If P(I) = "quadre" Then
                Pt = 0
            End If

            If P(I) = "aperta" Then
                Pt = I

            End If

            If P(I) = "chiusa" And Pt > 0 Then

                Mid(EspressioneConParentesiTonde, N(Pt), 1) = "["
                Mid(EspressioneConParentesiTonde, N(I), 1) = "]"


                P(Pt) = "quadre"
                P(I) = "quadre"

                Exit For

            End If

        Next I

        Pt = 0
        ' Whatever open/close pair is now innermost becomes curly and is blanked, so the second
        ' curly pass reaches the next one. Example: "(((1+2)*3)-4)" ends as "{[(1+2)*3]-4}".
        For I = 1 To Qt
            If P(I) = "aperta" Then
                Pt = I

            End If

            If P(I) = "chiusa" Then

                Mid(EspressioneConParentesiTonde, N(Pt), 1) = "{"
                Mid(EspressioneConParentesiTonde, N(I), 1) = "}"


                P(Pt) = ""
                P(I) = ""

                Exit For

            End If

        Next I
        Pt = 0


        For I = 1 To Qt
            If P(I) = "aperta" Then
                Pt = I

            End If

            If P(I) = "chiusa" Then

                Mid(EspressioneConParentesiTonde, N(Pt), 1) = "{"
                Mid(EspressioneConParentesiTonde, N(I), 1) = "}"


                P(Pt) = ""
                P(I) = ""

                Exit For

            End If

        Next I


        InserisciParentesiEsatte = EspressioneConParentesiTonde

    End Function
    Public Function CorreggiEspressione(ByVal espr1 As String) As String

        '  Riporta tutte le parentesi a tonde, racchiude l'espressione tra parentesi e toglie il segno =

        Dim Espressione As String
        Dim I As Integer

        ' Spaces are copied, so "[2+(3*4)]-5 = " gives "((2+(3*4))-5  )", with the two spaces from
        ' " = " kept before the closing bracket.
        Espressione = "("
        For I = 1 To Len(espr1)
            If Mid(espr1, I, 1) = "{" Or Mid(espr1, I, 1) = "[" Then
                Espressione = Espressione & "("
            ElseIf Mid(espr1, I, 1) = "}" Or Mid(espr1, I, 1) = "]" Then
                Espressione = Espressione & ")"
            ElseIf Mid(espr1, I, 1) = "=" Then
                Espressione = Espressione
            Else
                Espressione = Espressione & Mid(espr1, I, 1)
            End If
        Next I
        Espressione = Espressione & ")"

        CorreggiEspressione = Espressione

    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
