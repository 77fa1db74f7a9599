<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlEsattiErratiVerticale
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.LabelEsatti = New System.Windows.Forms.Label
        Me.LabelQuantiEsatti = New System.Windows.Forms.Label
        Me.LabelErrati = New System.Windows.Forms.Label
        Me.LabelQuantiErrati = New System.Windows.Forms.Label
        Me.PictureBoxFaccia = New System.Windows.Forms.PictureBox
        CType(Me.PictureBoxFaccia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelEsatti
        '
        Me.LabelEsatti.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelEsatti.Location = New System.Drawing.Point(0, 0)
        Me.LabelEsatti.Name = "LabelEsatti"
        Me.LabelEsatti.Size = New System.Drawing.Size(123, 20)
        Me.LabelEsatti.TabIndex = 0
        Me.LabelEsatti.Text = "Esatti"
        Me.LabelEsatti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQuantiEsatti
        '
        Me.LabelQuantiEsatti.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelQuantiEsatti.Location = New System.Drawing.Point(0, 20)
        Me.LabelQuantiEsatti.Name = "LabelQuantiEsatti"
        Me.LabelQuantiEsatti.Size = New System.Drawing.Size(123, 20)
        Me.LabelQuantiEsatti.TabIndex = 1
        Me.LabelQuantiEsatti.Text = "0"
        Me.LabelQuantiEsatti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelErrati
        '
        Me.LabelErrati.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelErrati.Location = New System.Drawing.Point(0, 40)
        Me.LabelErrati.Name = "LabelErrati"
        Me.LabelErrati.Size = New System.Drawing.Size(123, 20)
        Me.LabelErrati.TabIndex = 2
        Me.LabelErrati.Text = "Errati"
        Me.LabelErrati.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQuantiErrati
        '
        Me.LabelQuantiErrati.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelQuantiErrati.Location = New System.Drawing.Point(0, 60)
        Me.LabelQuantiErrati.Name = "LabelQuantiErrati"
        Me.LabelQuantiErrati.Size = New System.Drawing.Size(123, 20)
        Me.LabelQuantiErrati.TabIndex = 3
        Me.LabelQuantiErrati.Text = "0"
        Me.LabelQuantiErrati.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxFaccia
        '
        Me.PictureBoxFaccia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxFaccia.Location = New System.Drawing.Point(0, 80)
        Me.PictureBoxFaccia.Name = "PictureBoxFaccia"
        Me.PictureBoxFaccia.Size = New System.Drawing.Size(123, 70)
        Me.PictureBoxFaccia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxFaccia.TabIndex = 4
        Me.PictureBoxFaccia.TabStop = False
        '
        'ctrlEsattiErratiVerticale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBoxFaccia)
        Me.Controls.Add(Me.LabelQuantiErrati)
        Me.Controls.Add(Me.LabelErrati)
        Me.Controls.Add(Me.LabelQuantiEsatti)
        Me.Controls.Add(Me.LabelEsatti)
        Me.Name = "ctrlEsattiErratiVerticale"
        Me.Size = New System.Drawing.Size(123, 150)
        CType(Me.PictureBoxFaccia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelEsatti As System.Windows.Forms.Label
    Friend WithEvents LabelQuantiEsatti As System.Windows.Forms.Label
    Friend WithEvents LabelErrati As System.Windows.Forms.Label
    Friend WithEvents LabelQuantiErrati As System.Windows.Forms.Label
    Friend WithEvents PictureBoxFaccia As System.Windows.Forms.PictureBox

End Class
