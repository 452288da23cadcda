<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRad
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
        Me.picRad = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBeta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGamma = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkRad = New System.Windows.Forms.CheckBox()
        Me.cboMesi = New System.Windows.Forms.ComboBox()
        Me.cboGiorni = New System.Windows.Forms.ComboBox()
        Me.btnRad = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlTemp = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlRad = New System.Windows.Forms.Panel()
        CType(Me.picRad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picRad
        '
        Me.picRad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picRad.Location = New System.Drawing.Point(12, 101)
        Me.picRad.Name = "picRad"
        Me.picRad.Size = New System.Drawing.Size(815, 431)
        Me.picRad.TabIndex = 1
        Me.picRad.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Inclinazione rispetto all'orizzontale"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBeta
        '
        Me.txtBeta.Location = New System.Drawing.Point(193, 22)
        Me.txtBeta.Name = "txtBeta"
        Me.txtBeta.Size = New System.Drawing.Size(50, 20)
        Me.txtBeta.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(249, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "°"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "°"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGamma
        '
        Me.txtGamma.Location = New System.Drawing.Point(193, 58)
        Me.txtGamma.Name = "txtGamma"
        Me.txtGamma.Size = New System.Drawing.Size(50, 20)
        Me.txtGamma.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Azimut rispetto al sud"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(453, 58)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(50, 20)
        Me.txtAlpha.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(300, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Fattore di assorbimento solare"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRad
        '
        Me.chkRad.AutoSize = True
        Me.chkRad.Location = New System.Drawing.Point(303, 24)
        Me.chkRad.Name = "chkRad"
        Me.chkRad.Size = New System.Drawing.Size(155, 17)
        Me.chkRad.TabIndex = 10
        Me.chkRad.Text = "Considera radiazione solare"
        Me.chkRad.UseVisualStyleBackColor = True
        '
        'cboMesi
        '
        Me.cboMesi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMesi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesi.FormattingEnabled = True
        Me.cboMesi.Items.AddRange(New Object() {"Tutto l'anno", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.cboMesi.Location = New System.Drawing.Point(558, 22)
        Me.cboMesi.Name = "cboMesi"
        Me.cboMesi.Size = New System.Drawing.Size(127, 21)
        Me.cboMesi.TabIndex = 11
        '
        'cboGiorni
        '
        Me.cboGiorni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGiorni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGiorni.FormattingEnabled = True
        Me.cboGiorni.Items.AddRange(New Object() {"Tutto il mese"})
        Me.cboGiorni.Location = New System.Drawing.Point(558, 58)
        Me.cboGiorni.Name = "cboGiorni"
        Me.cboGiorni.Size = New System.Drawing.Size(127, 21)
        Me.cboGiorni.TabIndex = 12
        '
        'btnRad
        '
        Me.btnRad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRad.Location = New System.Drawing.Point(747, 23)
        Me.btnRad.Name = "btnRad"
        Me.btnRad.Size = New System.Drawing.Size(80, 40)
        Me.btnRad.TabIndex = 34
        Me.btnRad.Text = "Applica"
        Me.btnRad.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(300, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Temperatura aria sole [°C]"
        '
        'pnlTemp
        '
        Me.pnlTemp.BackColor = System.Drawing.Color.Red
        Me.pnlTemp.Location = New System.Drawing.Point(194, 107)
        Me.pnlTemp.Name = "pnlTemp"
        Me.pnlTemp.Size = New System.Drawing.Size(100, 2)
        Me.pnlTemp.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(560, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Radiazione [W/m²]"
        '
        'pnlRad
        '
        Me.pnlRad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlRad.Location = New System.Drawing.Point(454, 107)
        Me.pnlRad.Name = "pnlRad"
        Me.pnlRad.Size = New System.Drawing.Size(100, 2)
        Me.pnlRad.TabIndex = 41
        '
        'FrmRad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(839, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pnlRad)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlTemp)
        Me.Controls.Add(Me.btnRad)
        Me.Controls.Add(Me.cboGiorni)
        Me.Controls.Add(Me.cboMesi)
        Me.Controls.Add(Me.chkRad)
        Me.Controls.Add(Me.txtAlpha)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGamma)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBeta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picRad)
        Me.Name = "FrmRad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Radiazione solare"
        CType(Me.picRad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picRad As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBeta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGamma As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkRad As System.Windows.Forms.CheckBox
    Friend WithEvents cboMesi As System.Windows.Forms.ComboBox
    Friend WithEvents cboGiorni As System.Windows.Forms.ComboBox
    Friend WithEvents btnRad As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlTemp As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlRad As System.Windows.Forms.Panel
End Class
