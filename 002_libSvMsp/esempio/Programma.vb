''' <summary>
''' Esempio: una finestra che ospita ctrlImpostazioni con la lettura sincronizzata, così che ogni
''' parte del controllo si possa raggiungere.
''' </summary>
Module Programma

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Dim Finestra As New Form With {.Text = "Impostazioni sintesi vocale", .ClientSize = New Size(800, 600)}
        Dim Impostazioni As New libSvMsp.ctrlImpostazioni With {.Dock = DockStyle.Fill}
        Impostazioni.ImpostaLetturaSincronizzata = True : Impostazioni.UsaSintesiVocale = True
        Finestra.Controls.Add(Impostazioni)
        Application.Run(Finestra)
    End Sub

End Module
