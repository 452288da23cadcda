<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmImportaExcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrdEx = New System.Windows.Forms.DataGridView()
        Me.CboFogli = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NrRigaIni = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrdDati = New System.Windows.Forms.DataGridView()
        Me.PrgImporta = New System.Windows.Forms.ProgressBar()
        Me.BtnImporta = New System.Windows.Forms.Button()
        Me.TxtLoc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblProgress = New System.Windows.Forms.Label()
        Me.LblTempo = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.pnlImporta = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAlt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtLongSec = New System.Windows.Forms.TextBox()
        Me.TxtLatSec = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtLongPr = New System.Windows.Forms.TextBox()
        Me.txtLongGr = New System.Windows.Forms.TextBox()
        Me.txtLatPr = New System.Windows.Forms.TextBox()
        Me.txtLatGr = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboFuso = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.colChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.GrdEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NrRigaIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImporta.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrdEx
        '
        Me.GrdEx.AllowUserToAddRows = False
        Me.GrdEx.AllowUserToDeleteRows = False
        Me.GrdEx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdEx.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdEx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdEx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdEx.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdEx.Location = New System.Drawing.Point(17, 65)
        Me.GrdEx.Name = "GrdEx"
        Me.GrdEx.ReadOnly = True
        Me.GrdEx.RowHeadersWidth = 60
        Me.GrdEx.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdEx.Size = New System.Drawing.Size(534, 549)
        Me.GrdEx.TabIndex = 0
        Me.GrdEx.TabStop = False
        '
        'CboFogli
        '
        Me.CboFogli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFogli.FormattingEnabled = True
        Me.CboFogli.Location = New System.Drawing.Point(17, 30)
        Me.CboFogli.Name = "CboFogli"
        Me.CboFogli.Size = New System.Drawing.Size(224, 21)
        Me.CboFogli.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Seleziona il foglio di lavoro"
        '
        'NrRigaIni
        '
        Me.NrRigaIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NrRigaIni.Location = New System.Drawing.Point(711, 528)
        Me.NrRigaIni.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NrRigaIni.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NrRigaIni.Name = "NrRigaIni"
        Me.NrRigaIni.Size = New System.Drawing.Size(50, 20)
        Me.NrRigaIni.TabIndex = 10
        Me.NrRigaIni.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(584, 532)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Importare i dati dalla riga"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrdDati
        '
        Me.GrdDati.AllowUserToAddRows = False
        Me.GrdDati.AllowUserToDeleteRows = False
        Me.GrdDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colChk, Me.Column28, Me.Column29})
        Me.GrdDati.Location = New System.Drawing.Point(588, 65)
        Me.GrdDati.Name = "GrdDati"
        Me.GrdDati.RowHeadersVisible = False
        Me.GrdDati.Size = New System.Drawing.Size(363, 437)
        Me.GrdDati.TabIndex = 8
        Me.GrdDati.TabStop = False
        '
        'PrgImporta
        '
        Me.PrgImporta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrgImporta.Location = New System.Drawing.Point(10, 25)
        Me.PrgImporta.Maximum = 8761
        Me.PrgImporta.Name = "PrgImporta"
        Me.PrgImporta.Size = New System.Drawing.Size(363, 23)
        Me.PrgImporta.TabIndex = 7
        '
        'BtnImporta
        '
        Me.BtnImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImporta.Location = New System.Drawing.Point(869, 518)
        Me.BtnImporta.Name = "BtnImporta"
        Me.BtnImporta.Size = New System.Drawing.Size(80, 40)
        Me.BtnImporta.TabIndex = 11
        Me.BtnImporta.Text = "Importa"
        Me.BtnImporta.UseVisualStyleBackColor = True
        '
        'TxtLoc
        '
        Me.TxtLoc.Location = New System.Drawing.Point(289, 30)
        Me.TxtLoc.Name = "TxtLoc"
        Me.TxtLoc.Size = New System.Drawing.Size(263, 20)
        Me.TxtLoc.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(286, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Località"
        '
        'LblProgress
        '
        Me.LblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblProgress.AutoSize = True
        Me.LblProgress.Location = New System.Drawing.Point(237, 9)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(96, 13)
        Me.LblProgress.TabIndex = 90
        Me.LblProgress.Text = "Importazione 100%"
        Me.LblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTempo
        '
        Me.LblTempo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblTempo.AutoSize = True
        Me.LblTempo.Location = New System.Drawing.Point(339, 9)
        Me.LblTempo.Name = "LblTempo"
        Me.LblTempo.Size = New System.Drawing.Size(34, 13)
        Me.LblTempo.TabIndex = 91
        Me.LblTempo.Text = "00:00"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ChkSel
        '
        Me.ChkSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkSel.AutoSize = True
        Me.ChkSel.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSel.Location = New System.Drawing.Point(607, 71)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(15, 14)
        Me.ChkSel.TabIndex = 127
        Me.ChkSel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'pnlImporta
        '
        Me.pnlImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlImporta.Controls.Add(Me.LblTempo)
        Me.pnlImporta.Controls.Add(Me.LblProgress)
        Me.pnlImporta.Controls.Add(Me.PrgImporta)
        Me.pnlImporta.Location = New System.Drawing.Point(576, 564)
        Me.pnlImporta.Name = "pnlImporta"
        Me.pnlImporta.Size = New System.Drawing.Size(387, 60)
        Me.pnlImporta.TabIndex = 130
        Me.pnlImporta.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(939, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "m"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAlt
        '
        Me.txtAlt.Location = New System.Drawing.Point(880, 39)
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.Size = New System.Drawing.Size(53, 20)
        Me.txtAlt.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(793, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "Altitudine s.l.m."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLongSec
        '
        Me.TxtLongSec.Location = New System.Drawing.Point(750, 38)
        Me.TxtLongSec.Name = "TxtLongSec"
        Me.TxtLongSec.Size = New System.Drawing.Size(20, 20)
        Me.TxtLongSec.TabIndex = 7
        '
        'TxtLatSec
        '
        Me.TxtLatSec.Location = New System.Drawing.Point(750, 10)
        Me.TxtLatSec.Name = "TxtLatSec"
        Me.TxtLatSec.Size = New System.Drawing.Size(20, 20)
        Me.TxtLatSec.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(771, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 13)
        Me.Label22.TabIndex = 144
        Me.Label22.Text = "''"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(771, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 13)
        Me.Label25.TabIndex = 145
        Me.Label25.Text = "''"
        '
        'txtLongPr
        '
        Me.txtLongPr.Location = New System.Drawing.Point(717, 38)
        Me.txtLongPr.Name = "txtLongPr"
        Me.txtLongPr.Size = New System.Drawing.Size(21, 20)
        Me.txtLongPr.TabIndex = 6
        '
        'txtLongGr
        '
        Me.txtLongGr.Location = New System.Drawing.Point(653, 38)
        Me.txtLongGr.Name = "txtLongGr"
        Me.txtLongGr.Size = New System.Drawing.Size(50, 20)
        Me.txtLongGr.TabIndex = 5
        '
        'txtLatPr
        '
        Me.txtLatPr.Location = New System.Drawing.Point(717, 10)
        Me.txtLatPr.Name = "txtLatPr"
        Me.txtLatPr.Size = New System.Drawing.Size(21, 20)
        Me.txtLatPr.TabIndex = 3
        '
        'txtLatGr
        '
        Me.txtLatGr.Location = New System.Drawing.Point(653, 10)
        Me.txtLatGr.Name = "txtLatGr"
        Me.txtLatGr.Size = New System.Drawing.Size(50, 20)
        Me.txtLatGr.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(706, 14)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 13)
        Me.Label32.TabIndex = 136
        Me.Label32.Text = "°"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(706, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 13)
        Me.Label33.TabIndex = 138
        Me.Label33.Text = "°"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(740, 14)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(9, 13)
        Me.Label34.TabIndex = 137
        Me.Label34.Text = "'"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(740, 42)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(9, 13)
        Me.Label35.TabIndex = 139
        Me.Label35.Text = "'"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(592, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 135
        Me.Label24.Text = "Latitudine"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(578, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 134
        Me.Label6.Text = "Longitudine"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboFuso
        '
        Me.CboFuso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFuso.FormattingEnabled = True
        Me.CboFuso.Location = New System.Drawing.Point(880, 11)
        Me.CboFuso.Name = "CboFuso"
        Me.CboFuso.Size = New System.Drawing.Size(53, 21)
        Me.CboFuso.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(815, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 1427
        Me.Label7.Text = "Fuso orario"
        '
        'colChk
        '
        Me.colChk.HeaderText = ""
        Me.colChk.Name = "colChk"
        Me.colChk.Width = 50
        '
        'Column28
        '
        Me.Column28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column28.HeaderText = "Dato"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column29
        '
        Me.Column29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column29.HeaderText = "Colonna"
        Me.Column29.Name = "Column29"
        Me.Column29.Width = 55
        '
        'FrmImportaExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(968, 624)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CboFuso)
        Me.Controls.Add(Me.TxtLongSec)
        Me.Controls.Add(Me.TxtLatSec)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtLongPr)
        Me.Controls.Add(Me.txtLongGr)
        Me.Controls.Add(Me.txtLatPr)
        Me.Controls.Add(Me.txtLatGr)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAlt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlImporta)
        Me.Controls.Add(Me.ChkSel)
        Me.Controls.Add(Me.TxtLoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnImporta)
        Me.Controls.Add(Me.GrdDati)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NrRigaIni)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CboFogli)
        Me.Controls.Add(Me.GrdEx)
        Me.Name = "FrmImportaExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importazione dati climatici"
        CType(Me.GrdEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NrRigaIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImporta.ResumeLayout(False)
        Me.pnlImporta.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GrdEx As DataGridView
    Friend WithEvents CboFogli As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents NrRigaIni As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents GrdDati As DataGridView
    Friend WithEvents PrgImporta As ProgressBar
    Friend WithEvents BtnImporta As Button
    Friend WithEvents TxtLoc As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LblProgress As Label
    Friend WithEvents LblTempo As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ChkSel As CheckBox
    Friend WithEvents pnlImporta As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents txtAlt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtLongSec As TextBox
    Friend WithEvents TxtLatSec As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtLongPr As TextBox
    Friend WithEvents txtLongGr As TextBox
    Friend WithEvents txtLatPr As TextBox
    Friend WithEvents txtLatGr As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents CboFuso As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents colChk As DataGridViewCheckBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Column29 As DataGridViewComboBoxColumn
End Class
