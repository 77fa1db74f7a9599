Imports System.Threading
Imports Xunit

''' <summary>
''' Drives forms and controls as a user would.
''' </summary>
Module Finestre

    ''' <summary>
    ''' Lets the form's messages and timers run until Condizione holds; fails after Secondi.
    ''' </summary>
    Sub Attendi(ByVal Condizione As Func(Of Boolean), Optional ByVal Secondi As Integer = 10)
        Dim Fine As Date = Now.AddSeconds(Secondi)
        Do Until Condizione() OrElse Now > Fine
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.True(Condizione(), "condizione non raggiunta")
    End Sub

    Function Trova(Of T As Control)(ByVal Radice As Control, ByVal Nome As String) As T
        Return CType(Radice.Controls.Find(Nome, True).Single(), T)
    End Function

End Module
