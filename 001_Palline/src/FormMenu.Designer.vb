<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMenu
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.LabelTitolo = New System.Windows.Forms.Label
        Me.ButtonTipo1 = New System.Windows.Forms.Button
        Me.ButtonTipo2 = New System.Windows.Forms.Button
        Me.ButtonTipo3 = New System.Windows.Forms.Button
        Me.ButtonTipo4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelTitolo
        '
        Me.LabelTitolo.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitolo.ForeColor = System.Drawing.Color.White
        Me.LabelTitolo.Location = New System.Drawing.Point(60, 20)
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Size = New System.Drawing.Size(380, 50)
        Me.LabelTitolo.TabIndex = 0
        Me.LabelTitolo.Text = "Scegli gli esercizi"
        Me.LabelTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonTipo1
        '
        Me.ButtonTipo1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTipo1.Location = New System.Drawing.Point(60, 90)
        Me.ButtonTipo1.Name = "ButtonTipo1"
        Me.ButtonTipo1.Size = New System.Drawing.Size(380, 60)
        Me.ButtonTipo1.TabIndex = 1
        Me.ButtonTipo1.Tag = "1"
        Me.ButtonTipo1.Text = "Chi ha le palline? Quante sono?"
        Me.ButtonTipo1.UseVisualStyleBackColor = True
        '
        'ButtonTipo2
        '
        Me.ButtonTipo2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTipo2.Location = New System.Drawing.Point(60, 170)
        Me.ButtonTipo2.Name = "ButtonTipo2"
        Me.ButtonTipo2.Size = New System.Drawing.Size(380, 60)
        Me.ButtonTipo2.TabIndex = 2
        Me.ButtonTipo2.Tag = "2"
        Me.ButtonTipo2.Text = "Di più o di meno?"
        Me.ButtonTipo2.UseVisualStyleBackColor = True
        '
        'ButtonTipo3
        '
        Me.ButtonTipo3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTipo3.Location = New System.Drawing.Point(60, 250)
        Me.ButtonTipo3.Name = "ButtonTipo3"
        Me.ButtonTipo3.Size = New System.Drawing.Size(380, 60)
        Me.ButtonTipo3.TabIndex = 3
        Me.ButtonTipo3.Tag = "3"
        Me.ButtonTipo3.Text = "Problemi: unire, dare e ricevere"
        Me.ButtonTipo3.UseVisualStyleBackColor = True
        '
        'ButtonTipo4
        '
        Me.ButtonTipo4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTipo4.Location = New System.Drawing.Point(60, 330)
        Me.ButtonTipo4.Name = "ButtonTipo4"
        Me.ButtonTipo4.Size = New System.Drawing.Size(380, 60)
        Me.ButtonTipo4.TabIndex = 4
        Me.ButtonTipo4.Tag = "4"
        Me.ButtonTipo4.Text = "Tutti gli esercizi"
        Me.ButtonTipo4.UseVisualStyleBackColor = True
        '
        'FormMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(500, 420)
        Me.Controls.Add(Me.ButtonTipo4)
        Me.Controls.Add(Me.ButtonTipo3)
        Me.Controls.Add(Me.ButtonTipo2)
        Me.Controls.Add(Me.ButtonTipo1)
        Me.Controls.Add(Me.LabelTitolo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents ButtonTipo1 As System.Windows.Forms.Button
    Friend WithEvents ButtonTipo2 As System.Windows.Forms.Button
    Friend WithEvents ButtonTipo3 As System.Windows.Forms.Button
    Friend WithEvents ButtonTipo4 As System.Windows.Forms.Button

End Class
