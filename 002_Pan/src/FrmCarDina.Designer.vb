<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarDina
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.GrdStrati = New System.Windows.Forms.DataGridView()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBdina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLambdaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWmax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMod = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.GrdStrati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnOK.Location = New System.Drawing.Point(430, 422)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 40)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'GrdStrati
        '
        Me.GrdStrati.AllowUserToAddRows = False
        Me.GrdStrati.AllowUserToDeleteRows = False
        Me.GrdStrati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdStrati.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdStrati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdStrati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdStrati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTipo, Me.ColDescr, Me.ColBdina, Me.ColLambdaD, Me.DataGridViewTextBoxColumn4, Me.Column12, Me.ColMu, Me.ColWmax, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.Column16, Me.ColMod})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdStrati.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrdStrati.Location = New System.Drawing.Point(12, 12)
        Me.GrdStrati.Name = "GrdStrati"
        Me.GrdStrati.ReadOnly = True
        Me.GrdStrati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdStrati.Size = New System.Drawing.Size(916, 404)
        Me.GrdStrati.TabIndex = 10
        '
        'ColTipo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColTipo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.MinimumWidth = 8
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.ReadOnly = True
        Me.ColTipo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColTipo.Width = 50
        '
        'ColDescr
        '
        Me.ColDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDescr.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColDescr.HeaderText = "Descrizione"
        Me.ColDescr.MinimumWidth = 100
        Me.ColDescr.Name = "ColDescr"
        Me.ColDescr.ReadOnly = True
        Me.ColDescr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBdina
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBdina.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColBdina.HeaderText = "Tipo di dato"
        Me.ColBdina.Name = "ColBdina"
        Me.ColBdina.ReadOnly = True
        '
        'ColLambdaD
        '
        Me.ColLambdaD.HeaderText = "λ dichiarato [W/mK]"
        Me.ColLambdaD.MinimumWidth = 8
        Me.ColLambdaD.Name = "ColLambdaD"
        Me.ColLambdaD.ReadOnly = True
        Me.ColLambdaD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColLambdaD.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Fattore di conversione per temperatura [-]"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 65
        '
        'Column12
        '
        Me.Column12.HeaderText = "Fattore di conversione per umidità [-]"
        Me.Column12.MinimumWidth = 8
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Visible = False
        Me.Column12.Width = 65
        '
        'ColMu
        '
        Me.ColMu.HeaderText = "Fattore resistenza vapore μ [-]"
        Me.ColMu.MinimumWidth = 8
        Me.ColMu.Name = "ColMu"
        Me.ColMu.ReadOnly = True
        Me.ColMu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColMu.Width = 70
        '
        'ColWmax
        '
        Me.ColWmax.HeaderText = "Contenuto d'acqua massimo [-]"
        Me.ColWmax.MinimumWidth = 8
        Me.ColWmax.Name = "ColWmax"
        Me.ColWmax.ReadOnly = True
        Me.ColWmax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColWmax.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Contenuto d'acqua di riferimento [-]"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 65
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Unità di misura contenuto d'acqua [-]"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 65
        '
        'Column16
        '
        Me.Column16.HeaderText = "Umidità relativa di riferimento [%]"
        Me.Column16.MinimumWidth = 8
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Visible = False
        Me.Column16.Width = 65
        '
        'ColMod
        '
        Me.ColMod.HeaderText = ""
        Me.ColMod.MinimumWidth = 8
        Me.ColMod.Name = "ColMod"
        Me.ColMod.ReadOnly = True
        Me.ColMod.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMod.Width = 80
        '
        'FrmCarDina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(940, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrdStrati)
        Me.Controls.Add(Me.BtnOK)
        Me.Name = "FrmCarDina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caratteristiche dinamiche dei materiali"
        CType(Me.GrdStrati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents GrdStrati As System.Windows.Forms.DataGridView
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBdina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLambdaD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWmax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMod As System.Windows.Forms.DataGridViewButtonColumn
End Class
