''' <summary>
''' The start: one button for each kind of exercise. Closing it ends the program.
''' </summary>
Public Class FormMenu

    Private Sub FormMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ImpostaForm(Me)
    End Sub

    ''' <summary>
    ''' Each button's Tag is its TipoEsercizio.
    ''' </summary>
    Private Sub ButtonTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTipo1.Click, ButtonTipo2.Click, ButtonTipo3.Click, ButtonTipo4.Click
        TipoEsercizio = CInt(sender.Tag)
        FormEs01.Show()
        Me.Hide()
    End Sub

End Class
