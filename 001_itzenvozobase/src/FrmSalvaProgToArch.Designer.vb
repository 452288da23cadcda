<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSalvaProgToArch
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

    'richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSalva = New System.Windows.Forms.Label()
        Me.btnSi = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnSiTutti = New System.Windows.Forms.Button()
        Me.btnNoTutti = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSalva
        '
        Me.lblSalva.Location = New System.Drawing.Point(19, 18)
        Me.lblSalva.Name = "lblSalva"
        Me.lblSalva.Size = New System.Drawing.Size(321, 42)
        Me.lblSalva.TabIndex = 0
        Me.lblSalva.Text = "Elemento già presente, sovrascrivere?"
        '
        'btnSi
        '
        Me.btnSi.Location = New System.Drawing.Point(22, 72)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(75, 23)
        Me.btnSi.TabIndex = 1
        Me.btnSi.Tag = "1"
        Me.btnSi.Text = "Sì"
        Me.btnSi.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.Location = New System.Drawing.Point(184, 72)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 3
        Me.btnNo.Tag = "-1"
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'btnSiTutti
        '
        Me.btnSiTutti.Location = New System.Drawing.Point(103, 72)
        Me.btnSiTutti.Name = "btnSiTutti"
        Me.btnSiTutti.Size = New System.Drawing.Size(75, 23)
        Me.btnSiTutti.TabIndex = 2
        Me.btnSiTutti.Tag = "2"
        Me.btnSiTutti.Text = "Sì tutti"
        Me.btnSiTutti.UseVisualStyleBackColor = True
        '
        'btnNoTutti
        '
        Me.btnNoTutti.Location = New System.Drawing.Point(265, 72)
        Me.btnNoTutti.Name = "btnNoTutti"
        Me.btnNoTutti.Size = New System.Drawing.Size(75, 23)
        Me.btnNoTutti.TabIndex = 4
        Me.btnNoTutti.Tag = "-2"
        Me.btnNoTutti.Text = "No tutti"
        Me.btnNoTutti.UseVisualStyleBackColor = True
        '
        'FrmSalvaProgToArch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(362, 113)
        Me.Controls.Add(Me.btnNoTutti)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnSi)
        Me.Controls.Add(Me.lblSalva)
        Me.Controls.Add(Me.btnSiTutti)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmSalvaProgToArch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salva in archivio"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblSalva As System.Windows.Forms.Label
    Friend WithEvents btnSi As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnSiTutti As System.Windows.Forms.Button
    Friend WithEvents btnNoTutti As System.Windows.Forms.Button
End Class
