<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmClimaIntOra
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RbtGrafTsup = New System.Windows.Forms.RadioButton()
        Me.RbtGrafUass = New System.Windows.Forms.RadioButton()
        Me.ChrCli = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RbtGrafUrel = New System.Windows.Forms.RadioButton()
        Me.RbtGrafPress = New System.Windows.Forms.RadioButton()
        Me.RbtGrafTemp = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ChrCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(993, 607)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(993, 607)
        Me.Panel2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(7, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(980, 596)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.RbtGrafTsup)
        Me.TabPage1.Controls.Add(Me.RbtGrafUass)
        Me.TabPage1.Controls.Add(Me.ChrCli)
        Me.TabPage1.Controls.Add(Me.RbtGrafUrel)
        Me.TabPage1.Controls.Add(Me.RbtGrafPress)
        Me.TabPage1.Controls.Add(Me.RbtGrafTemp)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(972, 570)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati mensili"
        '
        'RbtGrafTsup
        '
        Me.RbtGrafTsup.AutoSize = True
        Me.RbtGrafTsup.Location = New System.Drawing.Point(21, 129)
        Me.RbtGrafTsup.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafTsup.Name = "RbtGrafTsup"
        Me.RbtGrafTsup.Size = New System.Drawing.Size(196, 17)
        Me.RbtGrafTsup.TabIndex = 17
        Me.RbtGrafTsup.Tag = "0"
        Me.RbtGrafTsup.Text = "Temperatura superficiale minima [°C]"
        Me.RbtGrafTsup.UseVisualStyleBackColor = True
        '
        'RbtGrafUass
        '
        Me.RbtGrafUass.AutoSize = True
        Me.RbtGrafUass.Location = New System.Drawing.Point(21, 103)
        Me.RbtGrafUass.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafUass.Name = "RbtGrafUass"
        Me.RbtGrafUass.Size = New System.Drawing.Size(172, 17)
        Me.RbtGrafUass.TabIndex = 16
        Me.RbtGrafUass.Tag = "2"
        Me.RbtGrafUass.Text = "Umidità assoluta dell'aria [g/kg]"
        Me.RbtGrafUass.UseVisualStyleBackColor = True
        '
        'ChrCli
        '
        Me.ChrCli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChrCli.Location = New System.Drawing.Point(21, 181)
        Me.ChrCli.Margin = New System.Windows.Forms.Padding(2)
        Me.ChrCli.Name = "ChrCli"
        Me.ChrCli.Size = New System.Drawing.Size(928, 374)
        Me.ChrCli.TabIndex = 15
        '
        'RbtGrafUrel
        '
        Me.RbtGrafUrel.AutoSize = True
        Me.RbtGrafUrel.Location = New System.Drawing.Point(21, 77)
        Me.RbtGrafUrel.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafUrel.Name = "RbtGrafUrel"
        Me.RbtGrafUrel.Size = New System.Drawing.Size(152, 17)
        Me.RbtGrafUrel.TabIndex = 10
        Me.RbtGrafUrel.Tag = "2"
        Me.RbtGrafUrel.Text = "Umidità relativa dell'aria [%]"
        Me.RbtGrafUrel.UseVisualStyleBackColor = True
        '
        'RbtGrafPress
        '
        Me.RbtGrafPress.AutoSize = True
        Me.RbtGrafPress.Location = New System.Drawing.Point(21, 51)
        Me.RbtGrafPress.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafPress.Name = "RbtGrafPress"
        Me.RbtGrafPress.Size = New System.Drawing.Size(178, 17)
        Me.RbtGrafPress.TabIndex = 9
        Me.RbtGrafPress.Tag = "1"
        Me.RbtGrafPress.Text = "Pressione di vapore dell'aria [Pa]"
        Me.RbtGrafPress.UseVisualStyleBackColor = True
        '
        'RbtGrafTemp
        '
        Me.RbtGrafTemp.AutoSize = True
        Me.RbtGrafTemp.Location = New System.Drawing.Point(21, 25)
        Me.RbtGrafTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafTemp.Name = "RbtGrafTemp"
        Me.RbtGrafTemp.Size = New System.Drawing.Size(143, 17)
        Me.RbtGrafTemp.TabIndex = 7
        Me.RbtGrafTemp.Tag = "0"
        Me.RbtGrafTemp.Text = "Temperatura dell'aria [°C]"
        Me.RbtGrafTemp.UseVisualStyleBackColor = True
        '
        'FrmClimaIntOra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(993, 607)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = My.Resources.Resources.pan
        Me.Name = "FrmClimaIntOra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizzazione dati climatici interni"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ChrCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ChrCli As DataVisualization.Charting.Chart
    Friend WithEvents RbtGrafUrel As RadioButton
    Friend WithEvents RbtGrafPress As RadioButton
    Friend WithEvents RbtGrafTemp As RadioButton
    Friend WithEvents RbtGrafUass As RadioButton
    Friend WithEvents RbtGrafTsup As RadioButton
End Class
