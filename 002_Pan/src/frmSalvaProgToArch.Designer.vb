<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalvaProgToArch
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
        Me.lblSalva = New System.Windows.Forms.Label()
        Me.btnSi = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnSiTutti = New System.Windows.Forms.Button()
        Me.btnNoTutti = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSalva
        '
        Me.lblSalva.Location = New System.Drawing.Point(28, 28)
        Me.lblSalva.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSalva.Name = "lblSalva"
        Me.lblSalva.Size = New System.Drawing.Size(482, 65)
        Me.lblSalva.TabIndex = 0
        Me.lblSalva.Text = "Elemento già presente. Sovrascrivere?"
        '
        'btnSi
        '
        Me.btnSi.Location = New System.Drawing.Point(33, 111)
        Me.btnSi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(112, 35)
        Me.btnSi.TabIndex = 1
        Me.btnSi.Tag = "1"
        Me.btnSi.Text = "Sì"
        Me.btnSi.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.Location = New System.Drawing.Point(154, 111)
        Me.btnNo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(112, 35)
        Me.btnNo.TabIndex = 2
        Me.btnNo.Tag = "-1"
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'btnSiTutti
        '
        Me.btnSiTutti.Location = New System.Drawing.Point(276, 111)
        Me.btnSiTutti.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSiTutti.Name = "btnSiTutti"
        Me.btnSiTutti.Size = New System.Drawing.Size(112, 35)
        Me.btnSiTutti.TabIndex = 3
        Me.btnSiTutti.Tag = "2"
        Me.btnSiTutti.Text = "Sì a tutti"
        Me.btnSiTutti.UseVisualStyleBackColor = True
        '
        'btnNoTutti
        '
        Me.btnNoTutti.Location = New System.Drawing.Point(398, 111)
        Me.btnNoTutti.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNoTutti.Name = "btnNoTutti"
        Me.btnNoTutti.Size = New System.Drawing.Size(112, 35)
        Me.btnNoTutti.TabIndex = 4
        Me.btnNoTutti.Tag = "-2"
        Me.btnNoTutti.Text = "No a tutti"
        Me.btnNoTutti.UseVisualStyleBackColor = True
        '
        'frmSalvaProgToArch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 174)
        Me.Controls.Add(Me.btnNoTutti)
        Me.Controls.Add(Me.btnSiTutti)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnSi)
        Me.Controls.Add(Me.lblSalva)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmSalvaProgToArch"
        Me.Text = "Salva in archivio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSalva As Label
    Friend WithEvents btnSi As Button
    Friend WithEvents btnNo As Button
    Friend WithEvents btnSiTutti As Button
    Friend WithEvents btnNoTutti As Button
End Class
