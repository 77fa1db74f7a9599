Imports System.Reflection
Imports Xunit

' The form tests share the one display and the static state of the generators.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reads the "question#answer" strings of the generators.
''' </summary>
Module Operazioni

    ''' <summary>
    ''' Calls a public shared generator by name.
    ''' </summary>
    Function Genera(ByVal Tipo As Type, ByVal Nome As String, ByVal ParamArray Argomenti() As Object) As String
        Return CStr(Tipo.GetMethod(Nome, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase).Invoke(Nothing, Argomenti))
    End Function

    ''' <summary>
    ''' The terms of "a op b = c", with the spaces between digit groups taken out.
    ''' </summary>
    Function Termini(ByVal Testo As String) As String()
        Return Testo.Split(New String() {" + ", " - ", " x ", " = "}, StringSplitOptions.None).Select(Function(T) T.Replace(" ", "")).ToArray()
    End Function

    ''' <summary>
    ''' Checks that the answer is a true equation with Op and that the question is the answer
    ''' with exactly one number blanked; returns the answer's numbers.
    ''' </summary>
    Function Verifica(ByVal DomandaRisposta As String, ByVal Op As Char) As Integer()
        Dim Parti() As String = DomandaRisposta.Split("#"c)
        Assert.Equal(2, Parti.Length)
        Dim Domanda() As String = Termini(Parti(0)), Risposta() As String = Termini(Parti(1))
        Assert.Equal(Risposta.Length, Domanda.Length)
        Assert.Equal(Parti(1).Count(Function(C) C = Op), Parti(0).Count(Function(C) C = Op))
        Dim Vuoti As Integer = 0
        For I As Integer = 0 To Domanda.Length - 1
            If Domanda(I) <> Risposta(I) Then
                Assert.Matches("^_+$", Domanda(I))
                Vuoti += 1
            End If
        Next
        Assert.Equal(1, Vuoti)
        Dim N() As Integer = Risposta.Select(Function(T) CInt(T)).ToArray()
        Dim Valore As Integer = N(0)
        For I As Integer = 1 To N.Length - 2
            Select Case Op
                Case "+"c : Valore += N(I)
                Case "-"c : Valore -= N(I)
                Case "x"c : Valore *= N(I)
            End Select
        Next
        Assert.Equal(Valore, N(N.Length - 1))
        Return N
    End Function

    ''' <summary>
    ''' The columns (0 units, 1 tens, 2 hundreds, 3 thousands) that carry in A + B or A x B, or
    ''' borrow in A - B, written like "0,2".
    ''' </summary>
    Function Cambi(ByVal A As Integer, ByVal B As Integer, ByVal Op As Char) As String
        Dim Colonne As New List(Of String)
        Dim Riporto As Integer = 0
        For Colonna As Integer = 0 To 3
            Dim CifraA As Integer = A \ CInt(10 ^ Colonna) Mod 10, CifraB As Integer = B \ CInt(10 ^ Colonna) Mod 10
            Dim Valore As Integer
            Select Case Op
                Case "+"c : Valore = CifraA + CifraB + Riporto
                Case "x"c : Valore = CifraA * B + Riporto
                Case "-"c : Valore = CifraA - CifraB - Riporto
            End Select
            If Valore >= 10 Or Valore < 0 Then Colonne.Add(Colonna.ToString)
            Riporto = If(Valore < 0, 1, Valore \ 10)
        Next
        Return String.Join(",", Colonne)
    End Function

End Module
