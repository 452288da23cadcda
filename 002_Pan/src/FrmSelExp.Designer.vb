<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelExp
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkExpUR = New System.Windows.Forms.CheckBox()
        Me.ChkExpW = New System.Windows.Forms.CheckBox()
        Me.ChkExpMa = New System.Windows.Forms.CheckBox()
        Me.ChkExpP = New System.Windows.Forms.CheckBox()
        Me.ChkExpFlusso = New System.Windows.Forms.CheckBox()
        Me.ChkExpT = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DtpFin = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkExpUR)
        Me.GroupBox1.Controls.Add(Me.ChkExpW)
        Me.GroupBox1.Controls.Add(Me.ChkExpMa)
        Me.GroupBox1.Controls.Add(Me.ChkExpP)
        Me.GroupBox1.Controls.Add(Me.ChkExpFlusso)
        Me.GroupBox1.Controls.Add(Me.ChkExpT)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 186)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati da esportare"
        '
        'ChkExpUR
        '
        Me.ChkExpUR.AutoSize = True
        Me.ChkExpUR.Location = New System.Drawing.Point(24, 104)
        Me.ChkExpUR.Name = "ChkExpUR"
        Me.ChkExpUR.Size = New System.Drawing.Size(98, 17)
        Me.ChkExpUR.TabIndex = 5
        Me.ChkExpUR.Tag = "3"
        Me.ChkExpUR.Text = "Umidità relativa"
        Me.ChkExpUR.UseVisualStyleBackColor = True
        '
        'ChkExpW
        '
        Me.ChkExpW.AutoSize = True
        Me.ChkExpW.Location = New System.Drawing.Point(24, 128)
        Me.ChkExpW.Name = "ChkExpW"
        Me.ChkExpW.Size = New System.Drawing.Size(116, 17)
        Me.ChkExpW.TabIndex = 4
        Me.ChkExpW.Tag = "4"
        Me.ChkExpW.Text = "Contenuto d'acqua"
        Me.ChkExpW.UseVisualStyleBackColor = True
        '
        'ChkExpMa
        '
        Me.ChkExpMa.AutoSize = True
        Me.ChkExpMa.Location = New System.Drawing.Point(24, 152)
        Me.ChkExpMa.Name = "ChkExpMa"
        Me.ChkExpMa.Size = New System.Drawing.Size(74, 17)
        Me.ChkExpMa.TabIndex = 3
        Me.ChkExpMa.Tag = "5"
        Me.ChkExpMa.Text = "Condensa"
        Me.ChkExpMa.UseVisualStyleBackColor = True
        '
        'ChkExpP
        '
        Me.ChkExpP.AutoSize = True
        Me.ChkExpP.Location = New System.Drawing.Point(24, 80)
        Me.ChkExpP.Name = "ChkExpP"
        Me.ChkExpP.Size = New System.Drawing.Size(72, 17)
        Me.ChkExpP.TabIndex = 2
        Me.ChkExpP.Tag = "2"
        Me.ChkExpP.Text = "Pressione"
        Me.ChkExpP.UseVisualStyleBackColor = True
        '
        'ChkExpFlusso
        '
        Me.ChkExpFlusso.AutoSize = True
        Me.ChkExpFlusso.Location = New System.Drawing.Point(24, 56)
        Me.ChkExpFlusso.Name = "ChkExpFlusso"
        Me.ChkExpFlusso.Size = New System.Drawing.Size(56, 17)
        Me.ChkExpFlusso.TabIndex = 1
        Me.ChkExpFlusso.Tag = "1"
        Me.ChkExpFlusso.Text = "Flusso"
        Me.ChkExpFlusso.UseVisualStyleBackColor = True
        '
        'ChkExpT
        '
        Me.ChkExpT.AutoSize = True
        Me.ChkExpT.Location = New System.Drawing.Point(24, 32)
        Me.ChkExpT.Name = "ChkExpT"
        Me.ChkExpT.Size = New System.Drawing.Size(86, 17)
        Me.ChkExpT.TabIndex = 0
        Me.ChkExpT.Tag = "0"
        Me.ChkExpT.Text = "Temperatura"
        Me.ChkExpT.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DtpFin)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DtpIni)
        Me.GroupBox2.Location = New System.Drawing.Point(203, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(223, 186)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervallo di tempo"
        '
        'DtpFin
        '
        Me.DtpFin.Location = New System.Drawing.Point(8, 124)
        Me.DtpFin.MaxDate = New Date(2016, 10, 1, 0, 0, 0, 0)
        Me.DtpFin.MinDate = New Date(2015, 10, 1, 0, 0, 0, 0)
        Me.DtpFin.Name = "DtpFin"
        Me.DtpFin.Size = New System.Drawing.Size(200, 20)
        Me.DtpFin.TabIndex = 4
        Me.DtpFin.Value = New Date(2016, 9, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Fine"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Inizio"
        '
        'DtpIni
        '
        Me.DtpIni.Location = New System.Drawing.Point(8, 51)
        Me.DtpIni.MaxDate = New Date(2016, 10, 1, 0, 0, 0, 0)
        Me.DtpIni.MinDate = New Date(2015, 10, 1, 0, 0, 0, 0)
        Me.DtpIni.Name = "DtpIni"
        Me.DtpIni.Size = New System.Drawing.Size(200, 20)
        Me.DtpIni.TabIndex = 0
        Me.DtpIni.Value = New Date(2015, 10, 1, 0, 0, 0, 0)
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(135, 204)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(80, 40)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.Text = "Esporta"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(221, 204)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.BtnAnnulla.TabIndex = 3
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmSelExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 254)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmSelExp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esportazione risultati"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkExpUR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkExpW As System.Windows.Forms.CheckBox
    Friend WithEvents ChkExpMa As System.Windows.Forms.CheckBox
    Friend WithEvents ChkExpP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkExpFlusso As System.Windows.Forms.CheckBox
    Friend WithEvents ChkExpT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnAnnulla As Button
    Friend WithEvents DtpFin As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DtpIni As DateTimePicker
End Class
