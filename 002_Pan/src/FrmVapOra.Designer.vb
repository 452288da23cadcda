<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVapOra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboInterf = New System.Windows.Forms.ComboBox()
        Me.cboMesi = New System.Windows.Forms.ComboBox()
        Me.picInterf = New System.Windows.Forms.PictureBox()
        Me.btnRad = New System.Windows.Forms.Button()
        Me.cboGiorni = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chrVapOra = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TtpGrafico = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picInterf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.chrVapOra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboInterf
        '
        Me.cboInterf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterf.FormattingEnabled = True
        Me.cboInterf.Items.AddRange(New Object() {"Superficie esterna", "Interfaccia 1", "Superficie interna"})
        Me.cboInterf.Location = New System.Drawing.Point(9, 11)
        Me.cboInterf.Name = "cboInterf"
        Me.cboInterf.Size = New System.Drawing.Size(127, 21)
        Me.cboInterf.TabIndex = 1
        '
        'cboMesi
        '
        Me.cboMesi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesi.FormattingEnabled = True
        Me.cboMesi.Items.AddRange(New Object() {"Tutto l'anno", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.cboMesi.Location = New System.Drawing.Point(142, 11)
        Me.cboMesi.Name = "cboMesi"
        Me.cboMesi.Size = New System.Drawing.Size(127, 21)
        Me.cboMesi.TabIndex = 3
        '
        'picInterf
        '
        Me.picInterf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picInterf.Location = New System.Drawing.Point(285, 3)
        Me.picInterf.Name = "picInterf"
        Me.picInterf.Size = New System.Drawing.Size(694, 59)
        Me.picInterf.TabIndex = 32
        Me.picInterf.TabStop = False
        '
        'btnRad
        '
        Me.btnRad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRad.Location = New System.Drawing.Point(899, 11)
        Me.btnRad.Name = "btnRad"
        Me.btnRad.Size = New System.Drawing.Size(80, 40)
        Me.btnRad.TabIndex = 33
        Me.btnRad.Text = "Radiazione"
        Me.btnRad.UseVisualStyleBackColor = True
        Me.btnRad.Visible = False
        '
        'cboGiorni
        '
        Me.cboGiorni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGiorni.FormattingEnabled = True
        Me.cboGiorni.Items.AddRange(New Object() {"Tutto il mese"})
        Me.cboGiorni.Location = New System.Drawing.Point(142, 38)
        Me.cboGiorni.Name = "cboGiorni"
        Me.cboGiorni.Size = New System.Drawing.Size(127, 21)
        Me.cboGiorni.TabIndex = 34
        Me.cboGiorni.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.cboGiorni)
        Me.Panel1.Controls.Add(Me.btnRad)
        Me.Panel1.Controls.Add(Me.cboMesi)
        Me.Panel1.Controls.Add(Me.cboInterf)
        Me.Panel1.Controls.Add(Me.picInterf)
        Me.Panel1.Controls.Add(Me.chrVapOra)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(989, 632)
        Me.Panel1.TabIndex = 43
        '
        'chrVapOra
        '
        Me.chrVapOra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chrVapOra.Location = New System.Drawing.Point(9, 71)
        Me.chrVapOra.Name = "chrVapOra"
        Me.chrVapOra.Size = New System.Drawing.Size(970, 549)
        Me.chrVapOra.TabIndex = 35
        '
        'TtpGrafico
        '
        Me.TtpGrafico.OwnerDraw = True
        '
        'FrmVapOra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(989, 632)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Icon = Global.Pan.My.Resources.Resources.pan
        Me.Name = "FrmVapOra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Condensa interstiziale oraria"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picInterf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.chrVapOra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboInterf As System.Windows.Forms.ComboBox
    Friend WithEvents cboMesi As System.Windows.Forms.ComboBox
    Friend WithEvents picInterf As System.Windows.Forms.PictureBox
    Friend WithEvents btnRad As System.Windows.Forms.Button
    Friend WithEvents cboGiorni As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chrVapOra As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TtpGrafico As System.Windows.Forms.ToolTip
End Class
