<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRel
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRel))
		Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.chkSel = New System.Windows.Forms.CheckBox()
		Me.btnRel = New System.Windows.Forms.Button()
		Me.PictureBox7 = New System.Windows.Forms.PictureBox()
		Me.grdPareti = New System.Windows.Forms.DataGridView()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.headerChkSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
		Me.Panel1.SuspendLayout()
		CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.chkSel)
		Me.Panel1.Controls.Add(Me.btnRel)
		Me.Panel1.Controls.Add(Me.PictureBox7)
		Me.Panel1.Controls.Add(Me.grdPareti)
		Me.Panel1.Controls.Add(Me.Label9)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(962, 585)
		Me.Panel1.TabIndex = 0
		'
		'chkSel
		'
		Me.chkSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkSel.AutoSize = True
		Me.chkSel.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkSel.Location = New System.Drawing.Point(911, 157)
		Me.chkSel.Name = "chkSel"
		Me.chkSel.Size = New System.Drawing.Size(15, 14)
		Me.chkSel.TabIndex = 1
		Me.chkSel.UseVisualStyleBackColor = True
		'
		'btnRel
		'
		Me.btnRel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnRel.Location = New System.Drawing.Point(862, 39)
		Me.btnRel.Margin = New System.Windows.Forms.Padding(2)
		Me.btnRel.Name = "btnRel"
		Me.btnRel.Size = New System.Drawing.Size(80, 40)
		Me.btnRel.TabIndex = 0
		Me.btnRel.Text = "Crea relazione"
		Me.btnRel.UseVisualStyleBackColor = True
		'
		'PictureBox7
		'
		Me.PictureBox7.BackgroundImage = Global.Pan.My.Resources.Resources.Relazione
		Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.PictureBox7.InitialImage = Nothing
		Me.PictureBox7.Location = New System.Drawing.Point(20, 21)
		Me.PictureBox7.Name = "PictureBox7"
		Me.PictureBox7.Size = New System.Drawing.Size(50, 51)
		Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.PictureBox7.TabIndex = 95
		Me.PictureBox7.TabStop = False
		'
		'grdPareti
		'
		Me.grdPareti.AllowUserToAddRows = False
		Me.grdPareti.AllowUserToDeleteRows = False
		Me.grdPareti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdPareti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
		Me.grdPareti.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.grdPareti.ColumnHeadersHeight = 60
		Me.grdPareti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.grdPareti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column7, Me.Column3, Me.Column4, Me.headerChkSel})
		Me.grdPareti.Location = New System.Drawing.Point(20, 131)
		Me.grdPareti.Margin = New System.Windows.Forms.Padding(2)
		Me.grdPareti.MultiSelect = False
		Me.grdPareti.Name = "grdPareti"
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.grdPareti.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
		Me.grdPareti.RowHeadersWidth = 50
		Me.grdPareti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		Me.grdPareti.Size = New System.Drawing.Size(925, 443)
		Me.grdPareti.TabIndex = 2
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(90, 47)
		Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(237, 25)
		Me.Label9.TabIndex = 90
		Me.Label9.Text = "Relazione di progetto"
		'
		'Column2
		'
		Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.Column2.DefaultCellStyle = DataGridViewCellStyle13
		Me.Column2.HeaderText = "Descrizione"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		'
		'Column7
		'
		Me.Column7.HeaderText = "Tipo"
		Me.Column7.Name = "Column7"
		Me.Column7.ReadOnly = True
		Me.Column7.Width = 120
		'
		'Column3
		'
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle14.Format = "F3"
		Me.Column3.DefaultCellStyle = DataGridViewCellStyle14
		Me.Column3.HeaderText = "U [W/m²K]"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = True
		Me.Column3.ToolTipText = "Trasmittanza stazionaria"
		Me.Column3.Width = 80
		'
		'Column4
		'
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle15.Format = "F3"
		Me.Column4.DefaultCellStyle = DataGridViewCellStyle15
		Me.Column4.HeaderText = "Yie [W/m²K]"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = True
		Me.Column4.ToolTipText = "Trasmittanza periodica"
		Me.Column4.Width = 80
		'
		'headerChkSel
		'
		Me.headerChkSel.HeaderText = ""
		Me.headerChkSel.Name = "headerChkSel"
		Me.headerChkSel.Width = 50
		'
		'FrmRel
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(962, 585)
		Me.ControlBox = False
		Me.Controls.Add(Me.Panel1)
		Me.Icon = Global.Pan.My.Resources.Resources.pan
		Me.Margin = New System.Windows.Forms.Padding(2)
		Me.Name = "FrmRel"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Relazione di progetto"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Panel1 As Panel
	Friend WithEvents PictureBox7 As PictureBox
	Friend WithEvents grdPareti As DataGridView
	Friend WithEvents Label9 As Label
	Friend WithEvents btnRel As Button
	Friend WithEvents chkSel As CheckBox
	Friend WithEvents Column2 As DataGridViewTextBoxColumn
	Friend WithEvents Column7 As DataGridViewTextBoxColumn
	Friend WithEvents Column3 As DataGridViewTextBoxColumn
	Friend WithEvents Column4 As DataGridViewTextBoxColumn
	Friend WithEvents headerChkSel As DataGridViewCheckBoxColumn
End Class
