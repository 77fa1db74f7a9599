''' <summary>
''' What the program's forms share.
''' </summary>
Module Comune

    ''' <summary>
    ''' The kind of exercise chosen in FormMenu: 1 = problems 24-36, 2 = 1-23, 3 = 37-65, 4 = 1-65.
    ''' </summary>
    Public TipoEsercizio As Integer

    ''' <summary>
    ''' Gives the form the program's title.
    ''' </summary>
    Public Sub ImpostaForm(ByVal Modulo As Form)
        Modulo.Text = My.Application.Info.Title
    End Sub

    ''' <summary>
    ''' Tahoma of that size, or the cursive Comic Sans MS when the settings ask for it (2).
    ''' </summary>
    Public Function CreaFont(ByVal Dimensione As Single) As Font
        If My.Settings.MinuscoloMaiuscoloCorsivo = 2 Then Return New Font("Comic Sans MS", Dimensione)
        Return New Font("Tahoma", Dimensione)
    End Function

    Public Sub SuonoSi()
        Media.SystemSounds.Asterisk.Play()
    End Sub

    Public Sub SuonoNo()
        Media.SystemSounds.Hand.Play()
    End Sub

End Module
