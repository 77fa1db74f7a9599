<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlImpostazioni
    Inherits System.Windows.Forms.UserControl

    'UserControl1 esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlImpostazioni))
        Me.ButtonInterrompiLettura = New System.Windows.Forms.Button
        Me.RichTextBoxProvaLettura = New System.Windows.Forms.RichTextBox
        Me.PulsanteProvaVoce = New System.Windows.Forms.Button
        Me.CheckBoxEvidenziaParolaDuranteLettura = New System.Windows.Forms.CheckBox
        Me.HScrollBarVelocitaVoce = New System.Windows.Forms.HScrollBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelConfigurazioniEvidenziaDuranteLettura = New System.Windows.Forms.Panel
        Me.CheckBoxMantieniEvidenziatoDuranteLettura = New System.Windows.Forms.CheckBox
        Me.PulsanteColoreEvidenziaSfondo = New System.Windows.Forms.Button
        Me.PulsanteColoreEvidenziaParola = New System.Windows.Forms.Button
        Me.RadioButtonSottolinea = New System.Windows.Forms.RadioButton
        Me.RadioButtonModificaColoreTesto = New System.Windows.Forms.RadioButton
        Me.RadioButtonEvidenziaSfondo = New System.Windows.Forms.RadioButton
        Me.ListBoxVoci = New System.Windows.Forms.ListBox
        Me.PanelImpostazioni = New System.Windows.Forms.Panel
        Me.CheckBoxUsaSintesiVocale = New System.Windows.Forms.CheckBox
        Me.PanelConfigurazioniEvidenziaDuranteLettura.SuspendLayout()
        Me.PanelImpostazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonInterrompiLettura
        '
        Me.ButtonInterrompiLettura.Enabled = False
        Me.ButtonInterrompiLettura.Font = New System.Drawing.Font("Verdana", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonInterrompiLettura.Location = New System.Drawing.Point(603, 468)
        Me.ButtonInterrompiLettura.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonInterrompiLettura.Name = "ButtonInterrompiLettura"
        Me.ButtonInterrompiLettura.Size = New System.Drawing.Size(111, 49)
        Me.ButtonInterrompiLettura.TabIndex = 39
        Me.ButtonInterrompiLettura.Text = "Interrompi lettura"
        Me.ButtonInterrompiLettura.UseVisualStyleBackColor = True
        '
        'RichTextBoxProvaLettura
        '
        Me.RichTextBoxProvaLettura.BackColor = System.Drawing.Color.White
        Me.RichTextBoxProvaLettura.Font = New System.Drawing.Font("Tahoma", 10.1!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxProvaLettura.Location = New System.Drawing.Point(414, 213)
        Me.RichTextBoxProvaLettura.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RichTextBoxProvaLettura.Name = "RichTextBoxProvaLettura"
        Me.RichTextBoxProvaLettura.ReadOnly = True
        Me.RichTextBoxProvaLettura.Size = New System.Drawing.Size(300, 220)
        Me.RichTextBoxProvaLettura.TabIndex = 38
        Me.RichTextBoxProvaLettura.Text = resources.GetString("RichTextBoxProvaLettura.Text")
        '
        'PulsanteProvaVoce
        '
        Me.PulsanteProvaVoce.Font = New System.Drawing.Font("Verdana", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteProvaVoce.Location = New System.Drawing.Point(484, 468)
        Me.PulsanteProvaVoce.Margin = New System.Windows.Forms.Padding(4)
        Me.PulsanteProvaVoce.Name = "PulsanteProvaVoce"
        Me.PulsanteProvaVoce.Size = New System.Drawing.Size(111, 49)
        Me.PulsanteProvaVoce.TabIndex = 37
        Me.PulsanteProvaVoce.Text = "Prova lettura"
        Me.PulsanteProvaVoce.UseVisualStyleBackColor = True
        '
        'CheckBoxEvidenziaParolaDuranteLettura
        '
        Me.CheckBoxEvidenziaParolaDuranteLettura.AutoSize = True
        Me.CheckBoxEvidenziaParolaDuranteLettura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxEvidenziaParolaDuranteLettura.Location = New System.Drawing.Point(89, 329)
        Me.CheckBoxEvidenziaParolaDuranteLettura.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxEvidenziaParolaDuranteLettura.Name = "CheckBoxEvidenziaParolaDuranteLettura"
        Me.CheckBoxEvidenziaParolaDuranteLettura.Size = New System.Drawing.Size(205, 22)
        Me.CheckBoxEvidenziaParolaDuranteLettura.TabIndex = 35
        Me.CheckBoxEvidenziaParolaDuranteLettura.Text = "Evidenzia durante la lettura"
        Me.CheckBoxEvidenziaParolaDuranteLettura.UseVisualStyleBackColor = True
        '
        'HScrollBarVelocitaVoce
        '
        Me.HScrollBarVelocitaVoce.LargeChange = 1
        Me.HScrollBarVelocitaVoce.Location = New System.Drawing.Point(60, 239)
        Me.HScrollBarVelocitaVoce.Maximum = 10
        Me.HScrollBarVelocitaVoce.Minimum = -10
        Me.HScrollBarVelocitaVoce.Name = "HScrollBarVelocitaVoce"
        Me.HScrollBarVelocitaVoce.Size = New System.Drawing.Size(222, 20)
        Me.HScrollBarVelocitaVoce.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(57, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Velocità"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Voce"
        '
        'PanelConfigurazioniEvidenziaDuranteLettura
        '
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.CheckBoxMantieniEvidenziatoDuranteLettura)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.PulsanteColoreEvidenziaSfondo)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.PulsanteColoreEvidenziaParola)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.RadioButtonSottolinea)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.RadioButtonModificaColoreTesto)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Controls.Add(Me.RadioButtonEvidenziaSfondo)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Location = New System.Drawing.Point(80, 366)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Name = "PanelConfigurazioniEvidenziaDuranteLettura"
        Me.PanelConfigurazioniEvidenziaDuranteLettura.Size = New System.Drawing.Size(296, 151)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.TabIndex = 36
        '
        'CheckBoxMantieniEvidenziatoDuranteLettura
        '
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.AutoSize = True
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Location = New System.Drawing.Point(11, 11)
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Name = "CheckBoxMantieniEvidenziatoDuranteLettura"
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Size = New System.Drawing.Size(260, 21)
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.TabIndex = 26
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.Text = "Mantieni Evidenziato durante la lettura"
        Me.CheckBoxMantieniEvidenziatoDuranteLettura.UseVisualStyleBackColor = True
        '
        'PulsanteColoreEvidenziaSfondo
        '
        Me.PulsanteColoreEvidenziaSfondo.Font = New System.Drawing.Font("Verdana", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteColoreEvidenziaSfondo.Location = New System.Drawing.Point(214, 83)
        Me.PulsanteColoreEvidenziaSfondo.Margin = New System.Windows.Forms.Padding(2)
        Me.PulsanteColoreEvidenziaSfondo.Name = "PulsanteColoreEvidenziaSfondo"
        Me.PulsanteColoreEvidenziaSfondo.Size = New System.Drawing.Size(57, 22)
        Me.PulsanteColoreEvidenziaSfondo.TabIndex = 25
        Me.PulsanteColoreEvidenziaSfondo.Text = "Colore"
        Me.PulsanteColoreEvidenziaSfondo.UseVisualStyleBackColor = True
        '
        'PulsanteColoreEvidenziaParola
        '
        Me.PulsanteColoreEvidenziaParola.Font = New System.Drawing.Font("Verdana", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteColoreEvidenziaParola.Location = New System.Drawing.Point(214, 45)
        Me.PulsanteColoreEvidenziaParola.Margin = New System.Windows.Forms.Padding(2)
        Me.PulsanteColoreEvidenziaParola.Name = "PulsanteColoreEvidenziaParola"
        Me.PulsanteColoreEvidenziaParola.Size = New System.Drawing.Size(57, 22)
        Me.PulsanteColoreEvidenziaParola.TabIndex = 21
        Me.PulsanteColoreEvidenziaParola.Text = "Colore"
        Me.PulsanteColoreEvidenziaParola.UseVisualStyleBackColor = True
        '
        'RadioButtonSottolinea
        '
        Me.RadioButtonSottolinea.AutoSize = True
        Me.RadioButtonSottolinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonSottolinea.Location = New System.Drawing.Point(11, 119)
        Me.RadioButtonSottolinea.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButtonSottolinea.Name = "RadioButtonSottolinea"
        Me.RadioButtonSottolinea.Size = New System.Drawing.Size(92, 21)
        Me.RadioButtonSottolinea.TabIndex = 24
        Me.RadioButtonSottolinea.TabStop = True
        Me.RadioButtonSottolinea.Text = "Sottolinea"
        Me.RadioButtonSottolinea.UseVisualStyleBackColor = True
        '
        'RadioButtonModificaColoreTesto
        '
        Me.RadioButtonModificaColoreTesto.AutoSize = True
        Me.RadioButtonModificaColoreTesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonModificaColoreTesto.Location = New System.Drawing.Point(11, 46)
        Me.RadioButtonModificaColoreTesto.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButtonModificaColoreTesto.Name = "RadioButtonModificaColoreTesto"
        Me.RadioButtonModificaColoreTesto.Size = New System.Drawing.Size(182, 21)
        Me.RadioButtonModificaColoreTesto.TabIndex = 22
        Me.RadioButtonModificaColoreTesto.TabStop = True
        Me.RadioButtonModificaColoreTesto.Text = "Modifica colore del testo"
        Me.RadioButtonModificaColoreTesto.UseVisualStyleBackColor = True
        '
        'RadioButtonEvidenziaSfondo
        '
        Me.RadioButtonEvidenziaSfondo.AutoSize = True
        Me.RadioButtonEvidenziaSfondo.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButtonEvidenziaSfondo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonEvidenziaSfondo.Location = New System.Drawing.Point(11, 83)
        Me.RadioButtonEvidenziaSfondo.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButtonEvidenziaSfondo.Name = "RadioButtonEvidenziaSfondo"
        Me.RadioButtonEvidenziaSfondo.Size = New System.Drawing.Size(152, 21)
        Me.RadioButtonEvidenziaSfondo.TabIndex = 23
        Me.RadioButtonEvidenziaSfondo.TabStop = True
        Me.RadioButtonEvidenziaSfondo.Text = "Evidenzia lo sfondo"
        Me.RadioButtonEvidenziaSfondo.UseVisualStyleBackColor = False
        '
        'ListBoxVoci
        '
        Me.ListBoxVoci.FormattingEnabled = True
        Me.ListBoxVoci.ItemHeight = 16
        Me.ListBoxVoci.Location = New System.Drawing.Point(60, 15)
        Me.ListBoxVoci.Name = "ListBoxVoci"
        Me.ListBoxVoci.Size = New System.Drawing.Size(654, 164)
        Me.ListBoxVoci.TabIndex = 40
        '
        'PanelImpostazioni
        '
        Me.PanelImpostazioni.Controls.Add(Me.Label1)
        Me.PanelImpostazioni.Controls.Add(Me.ListBoxVoci)
        Me.PanelImpostazioni.Controls.Add(Me.PanelConfigurazioniEvidenziaDuranteLettura)
        Me.PanelImpostazioni.Controls.Add(Me.ButtonInterrompiLettura)
        Me.PanelImpostazioni.Controls.Add(Me.Label2)
        Me.PanelImpostazioni.Controls.Add(Me.RichTextBoxProvaLettura)
        Me.PanelImpostazioni.Controls.Add(Me.HScrollBarVelocitaVoce)
        Me.PanelImpostazioni.Controls.Add(Me.PulsanteProvaVoce)
        Me.PanelImpostazioni.Controls.Add(Me.CheckBoxEvidenziaParolaDuranteLettura)
        Me.PanelImpostazioni.Location = New System.Drawing.Point(15, 45)
        Me.PanelImpostazioni.Name = "PanelImpostazioni"
        Me.PanelImpostazioni.Size = New System.Drawing.Size(765, 541)
        Me.PanelImpostazioni.TabIndex = 41
        '
        'CheckBoxUsaSintesiVocale
        '
        Me.CheckBoxUsaSintesiVocale.AutoSize = True
        Me.CheckBoxUsaSintesiVocale.Location = New System.Drawing.Point(15, 14)
        Me.CheckBoxUsaSintesiVocale.Name = "CheckBoxUsaSintesiVocale"
        Me.CheckBoxUsaSintesiVocale.Size = New System.Drawing.Size(177, 21)
        Me.CheckBoxUsaSintesiVocale.TabIndex = 42
        Me.CheckBoxUsaSintesiVocale.Text = "Utilizza sintesi vocale"
        Me.CheckBoxUsaSintesiVocale.UseVisualStyleBackColor = True
        '
        'ctrlImpostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CheckBoxUsaSintesiVocale)
        Me.Controls.Add(Me.PanelImpostazioni)
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctrlImpostazioni"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.ResumeLayout(False)
        Me.PanelConfigurazioniEvidenziaDuranteLettura.PerformLayout()
        Me.PanelImpostazioni.ResumeLayout(False)
        Me.PanelImpostazioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonInterrompiLettura As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxProvaLettura As System.Windows.Forms.RichTextBox
    Friend WithEvents PulsanteProvaVoce As System.Windows.Forms.Button
    Friend WithEvents CheckBoxEvidenziaParolaDuranteLettura As System.Windows.Forms.CheckBox
    Friend WithEvents HScrollBarVelocitaVoce As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelConfigurazioniEvidenziaDuranteLettura As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxMantieniEvidenziatoDuranteLettura As System.Windows.Forms.CheckBox
    Friend WithEvents PulsanteColoreEvidenziaSfondo As System.Windows.Forms.Button
    Friend WithEvents PulsanteColoreEvidenziaParola As System.Windows.Forms.Button
    Friend WithEvents RadioButtonSottolinea As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonModificaColoreTesto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonEvidenziaSfondo As System.Windows.Forms.RadioButton
    Friend WithEvents ListBoxVoci As System.Windows.Forms.ListBox
    Friend WithEvents PanelImpostazioni As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxUsaSintesiVocale As System.Windows.Forms.CheckBox

End Class
