<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCp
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdCp = New System.Windows.Forms.DataGridView()
        Me.grpCurve = New System.Windows.Forms.GroupBox()
        Me.cboPcm = New System.Windows.Forms.ComboBox()
        Me.rbtPcmUte = New System.Windows.Forms.RadioButton()
        Me.rbtPcmPred = New System.Windows.Forms.RadioButton()
        Me.picCp = New System.Windows.Forms.PictureBox()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnImporta = New System.Windows.Forms.Button()
        Me.btnAgg = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDescr = New System.Windows.Forms.Label()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.pnlTasti = New System.Windows.Forms.Panel()
        Me.colTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCpDes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdCp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCurve.SuspendLayout()
        CType(Me.picCp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTasti.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdCp
        '
        Me.grdCp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdCp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdCp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTemp, Me.colCp, Me.colCpDes})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdCp.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdCp.Location = New System.Drawing.Point(20, 93)
        Me.grdCp.Name = "grdCp"
        Me.grdCp.ReadOnly = True
        Me.grdCp.Size = New System.Drawing.Size(341, 389)
        Me.grdCp.TabIndex = 0
        '
        'grpCurve
        '
        Me.grpCurve.Controls.Add(Me.cboPcm)
        Me.grpCurve.Controls.Add(Me.rbtPcmUte)
        Me.grpCurve.Controls.Add(Me.rbtPcmPred)
        Me.grpCurve.Location = New System.Drawing.Point(401, 12)
        Me.grpCurve.Name = "grpCurve"
        Me.grpCurve.Size = New System.Drawing.Size(387, 73)
        Me.grpCurve.TabIndex = 1
        Me.grpCurve.TabStop = False
        Me.grpCurve.Text = "Curve Cp"
        '
        'cboPcm
        '
        Me.cboPcm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPcm.FormattingEnabled = True
        Me.cboPcm.Location = New System.Drawing.Point(118, 41)
        Me.cboPcm.Name = "cboPcm"
        Me.cboPcm.Size = New System.Drawing.Size(237, 21)
        Me.cboPcm.TabIndex = 2
        '
        'rbtPcmUte
        '
        Me.rbtPcmUte.AutoSize = True
        Me.rbtPcmUte.Location = New System.Drawing.Point(18, 43)
        Me.rbtPcmUte.Name = "rbtPcmUte"
        Me.rbtPcmUte.Size = New System.Drawing.Size(57, 17)
        Me.rbtPcmUte.TabIndex = 1
        Me.rbtPcmUte.Tag = "true"
        Me.rbtPcmUte.Text = "Utente"
        Me.rbtPcmUte.UseVisualStyleBackColor = True
        '
        'rbtPcmPred
        '
        Me.rbtPcmPred.AutoSize = True
        Me.rbtPcmPred.Location = New System.Drawing.Point(18, 20)
        Me.rbtPcmPred.Name = "rbtPcmPred"
        Me.rbtPcmPred.Size = New System.Drawing.Size(75, 17)
        Me.rbtPcmPred.TabIndex = 0
        Me.rbtPcmPred.Tag = "false"
        Me.rbtPcmPred.Text = "Predefinite"
        Me.rbtPcmPred.UseVisualStyleBackColor = True
        '
        'picCp
        '
        Me.picCp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picCp.BackColor = System.Drawing.Color.White
        Me.picCp.Location = New System.Drawing.Point(401, 96)
        Me.picCp.Name = "picCp"
        Me.picCp.Size = New System.Drawing.Size(579, 435)
        Me.picCp.TabIndex = 2
        Me.picCp.TabStop = False
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Location = New System.Drawing.Point(93, 3)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(80, 40)
        Me.btnSalva.TabIndex = 3
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnImporta
        '
        Me.btnImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImporta.Location = New System.Drawing.Point(180, 3)
        Me.btnImporta.Name = "btnImporta"
        Me.btnImporta.Size = New System.Drawing.Size(80, 40)
        Me.btnImporta.TabIndex = 4
        Me.btnImporta.Text = "Importa"
        Me.btnImporta.UseVisualStyleBackColor = True
        '
        'btnAgg
        '
        Me.btnAgg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgg.Location = New System.Drawing.Point(6, 3)
        Me.btnAgg.Name = "btnAgg"
        Me.btnAgg.Size = New System.Drawing.Size(80, 40)
        Me.btnAgg.TabIndex = 5
        Me.btnAgg.Text = "Aggiorna grafico"
        Me.btnAgg.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(900, 20)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 40)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Materiale"
        '
        'lblDescr
        '
        Me.lblDescr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescr.Location = New System.Drawing.Point(20, 49)
        Me.lblDescr.Name = "lblDescr"
        Me.lblDescr.Size = New System.Drawing.Size(341, 20)
        Me.lblDescr.TabIndex = 8
        Me.lblDescr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnElim
        '
        Me.btnElim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnElim.Location = New System.Drawing.Point(267, 3)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 9
        Me.btnElim.Text = "Elimina tutto"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'pnlTasti
        '
        Me.pnlTasti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTasti.Controls.Add(Me.btnElim)
        Me.pnlTasti.Controls.Add(Me.btnAgg)
        Me.pnlTasti.Controls.Add(Me.btnImporta)
        Me.pnlTasti.Controls.Add(Me.btnSalva)
        Me.pnlTasti.Location = New System.Drawing.Point(14, 488)
        Me.pnlTasti.Name = "pnlTasti"
        Me.pnlTasti.Size = New System.Drawing.Size(354, 52)
        Me.pnlTasti.TabIndex = 10
        '
        'colTemp
        '
        Me.colTemp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Format = "F1"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colTemp.DefaultCellStyle = DataGridViewCellStyle1
        Me.colTemp.HeaderText = "θ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.colTemp.Name = "colTemp"
        Me.colTemp.ReadOnly = True
        Me.colTemp.ToolTipText = "Temperatura"
        '
        'colCp
        '
        DataGridViewCellStyle2.Format = "F3"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colCp.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCp.HeaderText = "cₚ (asc)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kJ/kgK]"
        Me.colCp.Name = "colCp"
        Me.colCp.ReadOnly = True
        Me.colCp.ToolTipText = "Calore specifico (temperatura ascendente)"
        '
        'colCpDes
        '
        DataGridViewCellStyle3.Format = "F3"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colCpDes.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCpDes.HeaderText = "cₚ (disc)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kJ/kgK]"
        Me.colCpDes.Name = "colCpDes"
        Me.colCpDes.ReadOnly = True
        Me.colCpDes.ToolTipText = "Calore specifico (temperatura discendente)"
        '
        'FrmCp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(994, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grpCurve)
        Me.Controls.Add(Me.grdCp)
        Me.Controls.Add(Me.picCp)
        Me.Controls.Add(Me.pnlTasti)
        Me.Icon = My.Resources.Resources.pan
        Me.Name = "FrmCp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calore specifico in funzione della temperatura"
        CType(Me.grdCp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCurve.ResumeLayout(False)
        Me.grpCurve.PerformLayout()
        CType(Me.picCp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTasti.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdCp As DataGridView
    Friend WithEvents grpCurve As GroupBox
    Friend WithEvents rbtPcmUte As RadioButton
    Friend WithEvents rbtPcmPred As RadioButton
    Friend WithEvents cboPcm As ComboBox
    Friend WithEvents picCp As PictureBox
    Friend WithEvents btnSalva As Button
    Friend WithEvents btnImporta As Button
    Friend WithEvents btnAgg As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents lblDescr As Label
    Friend WithEvents btnElim As Button
    Friend WithEvents pnlTasti As Panel
    Friend WithEvents colTemp As DataGridViewTextBoxColumn
    Friend WithEvents colCp As DataGridViewTextBoxColumn
    Friend WithEvents colCpDes As DataGridViewTextBoxColumn
End Class
