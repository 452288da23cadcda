Imports it.zenvozo.base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchMat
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
        Me.BtnSost = New System.Windows.Forms.Button()
        Me.BtnIgro = New System.Windows.Forms.Button()
        Me.btnCp = New System.Windows.Forms.Button()
        Me.UcArchMat1 = New UcArchMat()
        Me.SuspendLayout()
        '
        'BtnSost
        '
        Me.BtnSost.Location = New System.Drawing.Point(602, 487)
        Me.BtnSost.Name = "BtnSost"
        Me.BtnSost.Size = New System.Drawing.Size(110, 40)
        Me.BtnSost.TabIndex = 6
        Me.BtnSost.Text = "Sostenibilità"
        Me.BtnSost.UseVisualStyleBackColor = True
        '
        'BtnIgro
        '
        Me.BtnIgro.Location = New System.Drawing.Point(602, 533)
        Me.BtnIgro.Name = "BtnIgro"
        Me.BtnIgro.Size = New System.Drawing.Size(110, 40)
        Me.BtnIgro.TabIndex = 7
        Me.BtnIgro.Text = "Igrotermia variabile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(lambda di progetto)"
        Me.BtnIgro.UseVisualStyleBackColor = True
        '
        'btnCp
        '
        Me.btnCp.Location = New System.Drawing.Point(602, 579)
        Me.btnCp.Name = "btnCp"
        Me.btnCp.Size = New System.Drawing.Size(110, 50)
        Me.btnCp.TabIndex = 8
        Me.btnCp.Text = "Calore specifico dipendente da temperatura"
        Me.btnCp.UseVisualStyleBackColor = True
        Me.btnCp.Visible = False
        '
        'UcArchMat1
        '
        Me.UcArchMat1.Location = New System.Drawing.Point(2, 3)
        Me.UcArchMat1.Name = "UcArchMat1"
        Me.UcArchMat1.Size = New System.Drawing.Size(802, 660)
        Me.UcArchMat1.TabIndex = 9
        '
        'FrmArchMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(811, 675)
        Me.Controls.Add(Me.BtnSost)
        Me.Controls.Add(Me.BtnIgro)
        Me.Controls.Add(Me.btnCp)
        Me.Controls.Add(Me.UcArchMat1)
        Me.Icon = My.Resources.Resources.pan
        Me.Name = "FrmArchMat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materiali utente"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCp As Button
    Friend WithEvents BtnIgro As Button
    Friend WithEvents BtnSost As Button
    Friend WithEvents UcArchMat1 As UcArchMat
End Class
