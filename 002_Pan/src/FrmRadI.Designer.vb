<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRadI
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
    Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.ChCli = New System.Windows.Forms.DataVisualization.Charting.Chart()
    Me.RbtGrafIrrNord = New System.Windows.Forms.RadioButton()
    Me.RbtGrafIrrEO = New System.Windows.Forms.RadioButton()
    Me.RbtGrafIrrSud = New System.Windows.Forms.RadioButton()
    Me.RbtGrafIrrOrizz = New System.Windows.Forms.RadioButton()
    Me.RbtGrafUrel = New System.Windows.Forms.RadioButton()
    Me.RbtGrafPress = New System.Windows.Forms.RadioButton()
    Me.RbtGrafTemp = New System.Windows.Forms.RadioButton()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.TabControl2 = New System.Windows.Forms.TabControl()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.PicTemp = New System.Windows.Forms.PictureBox()
    Me.TabPage4 = New System.Windows.Forms.TabPage()
    Me.PicRad = New System.Windows.Forms.PictureBox()
    Me.pnlVert = New System.Windows.Forms.Panel()
    Me.RbtOrientOrizz = New System.Windows.Forms.RadioButton()
    Me.rbtOrientSO = New System.Windows.Forms.RadioButton()
    Me.rbtOrientO = New System.Windows.Forms.RadioButton()
    Me.rbtOrientNO = New System.Windows.Forms.RadioButton()
    Me.rbtOrientN = New System.Windows.Forms.RadioButton()
    Me.rbtOrientNE = New System.Windows.Forms.RadioButton()
    Me.rbtOrientE = New System.Windows.Forms.RadioButton()
    Me.rbtOrientSE = New System.Windows.Forms.RadioButton()
    Me.rbtOrientS = New System.Windows.Forms.RadioButton()
    Me.PictureBox3 = New System.Windows.Forms.PictureBox()
    Me.ChkRadTot = New System.Windows.Forms.CheckBox()
    Me.PnlNero = New System.Windows.Forms.Panel()
    Me.ChkRadDir = New System.Windows.Forms.CheckBox()
    Me.PnlVerde = New System.Windows.Forms.Panel()
    Me.ChkRadDiff = New System.Windows.Forms.CheckBox()
    Me.PnlRosso = New System.Windows.Forms.Panel()
    Me.GrpVis = New System.Windows.Forms.GroupBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.DtpFinVis = New System.Windows.Forms.DateTimePicker()
    Me.DtpIniVis = New System.Windows.Forms.DateTimePicker()
    Me.TabControl1.SuspendLayout
    Me.TabPage1.SuspendLayout
    CType(Me.ChCli,System.ComponentModel.ISupportInitialize).BeginInit
    Me.TabPage2.SuspendLayout
    Me.TabControl2.SuspendLayout
    Me.TabPage3.SuspendLayout
    CType(Me.PicTemp,System.ComponentModel.ISupportInitialize).BeginInit
    Me.TabPage4.SuspendLayout
    CType(Me.PicRad,System.ComponentModel.ISupportInitialize).BeginInit
    Me.pnlVert.SuspendLayout
    CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).BeginInit
    Me.GrpVis.SuspendLayout
    Me.SuspendLayout
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Location = New System.Drawing.Point(8, 8)
    Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(791, 569)
    Me.TabControl1.TabIndex = 0
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.ChCli)
    Me.TabPage1.Controls.Add(Me.RbtGrafIrrNord)
    Me.TabPage1.Controls.Add(Me.RbtGrafIrrEO)
    Me.TabPage1.Controls.Add(Me.RbtGrafIrrSud)
    Me.TabPage1.Controls.Add(Me.RbtGrafIrrOrizz)
    Me.TabPage1.Controls.Add(Me.RbtGrafUrel)
    Me.TabPage1.Controls.Add(Me.RbtGrafPress)
    Me.TabPage1.Controls.Add(Me.RbtGrafTemp)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
    Me.TabPage1.Size = New System.Drawing.Size(783, 543)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Dati mensili"
    Me.TabPage1.UseVisualStyleBackColor = true
    '
    'ChCli
    '
    Me.ChCli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.ChCli.Location = New System.Drawing.Point(19, 229)
    Me.ChCli.Margin = New System.Windows.Forms.Padding(2)
    Me.ChCli.Name = "ChCli"
    Series1.Name = "Series1"
    Me.ChCli.Series.Add(Series1)
    Me.ChCli.Size = New System.Drawing.Size(755, 304)
    Me.ChCli.TabIndex = 15
    '
    'RbtGrafIrrNord
    '
    Me.RbtGrafIrrNord.AutoSize = true
    Me.RbtGrafIrrNord.Location = New System.Drawing.Point(19, 185)
    Me.RbtGrafIrrNord.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafIrrNord.Name = "RbtGrafIrrNord"
    Me.RbtGrafIrrNord.Size = New System.Drawing.Size(151, 17)
    Me.RbtGrafIrrNord.TabIndex = 14
    Me.RbtGrafIrrNord.Tag = "6"
    Me.RbtGrafIrrNord.Text = "Irradiazione nord [kWh/m²]"
    Me.RbtGrafIrrNord.UseVisualStyleBackColor = true
    '
    'RbtGrafIrrEO
    '
    Me.RbtGrafIrrEO.AutoSize = true
    Me.RbtGrafIrrEO.Location = New System.Drawing.Point(19, 159)
    Me.RbtGrafIrrEO.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafIrrEO.Name = "RbtGrafIrrEO"
    Me.RbtGrafIrrEO.Size = New System.Drawing.Size(173, 17)
    Me.RbtGrafIrrEO.TabIndex = 13
    Me.RbtGrafIrrEO.Tag = "5"
    Me.RbtGrafIrrEO.Text = "Irradiazione est-ovest [kWh/m²]"
    Me.RbtGrafIrrEO.UseVisualStyleBackColor = true
    '
    'RbtGrafIrrSud
    '
    Me.RbtGrafIrrSud.AutoSize = true
    Me.RbtGrafIrrSud.Location = New System.Drawing.Point(19, 133)
    Me.RbtGrafIrrSud.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafIrrSud.Name = "RbtGrafIrrSud"
    Me.RbtGrafIrrSud.Size = New System.Drawing.Size(147, 17)
    Me.RbtGrafIrrSud.TabIndex = 12
    Me.RbtGrafIrrSud.Tag = "4"
    Me.RbtGrafIrrSud.Text = "Irradiazione sud [kWh/m²]"
    Me.RbtGrafIrrSud.UseVisualStyleBackColor = true
    '
    'RbtGrafIrrOrizz
    '
    Me.RbtGrafIrrOrizz.AutoSize = true
    Me.RbtGrafIrrOrizz.Location = New System.Drawing.Point(19, 107)
    Me.RbtGrafIrrOrizz.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafIrrOrizz.Name = "RbtGrafIrrOrizz"
    Me.RbtGrafIrrOrizz.Size = New System.Drawing.Size(180, 17)
    Me.RbtGrafIrrOrizz.TabIndex = 11
    Me.RbtGrafIrrOrizz.Tag = "3"
    Me.RbtGrafIrrOrizz.Text = "Irradiazione orizzontale [kWh/m²]"
    Me.RbtGrafIrrOrizz.UseVisualStyleBackColor = true
    '
    'RbtGrafUrel
    '
    Me.RbtGrafUrel.AutoSize = true
    Me.RbtGrafUrel.Location = New System.Drawing.Point(19, 81)
    Me.RbtGrafUrel.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafUrel.Name = "RbtGrafUrel"
    Me.RbtGrafUrel.Size = New System.Drawing.Size(114, 17)
    Me.RbtGrafUrel.TabIndex = 10
    Me.RbtGrafUrel.Tag = "2"
    Me.RbtGrafUrel.Text = "Umidità relativa [%]"
    Me.RbtGrafUrel.UseVisualStyleBackColor = true
    '
    'RbtGrafPress
    '
    Me.RbtGrafPress.AutoSize = true
    Me.RbtGrafPress.Location = New System.Drawing.Point(19, 55)
    Me.RbtGrafPress.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafPress.Name = "RbtGrafPress"
    Me.RbtGrafPress.Size = New System.Drawing.Size(93, 17)
    Me.RbtGrafPress.TabIndex = 9
    Me.RbtGrafPress.Tag = "1"
    Me.RbtGrafPress.Text = "Pressione [Pa]"
    Me.RbtGrafPress.UseVisualStyleBackColor = true
    '
    'RbtGrafTemp
    '
    Me.RbtGrafTemp.AutoSize = true
    Me.RbtGrafTemp.Location = New System.Drawing.Point(19, 29)
    Me.RbtGrafTemp.Margin = New System.Windows.Forms.Padding(2)
    Me.RbtGrafTemp.Name = "RbtGrafTemp"
    Me.RbtGrafTemp.Size = New System.Drawing.Size(105, 17)
    Me.RbtGrafTemp.TabIndex = 7
    Me.RbtGrafTemp.Tag = "0"
    Me.RbtGrafTemp.Text = "Temperatura [°C]"
    Me.RbtGrafTemp.UseVisualStyleBackColor = true
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.TabControl2)
    Me.TabPage2.Controls.Add(Me.GrpVis)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
    Me.TabPage2.Size = New System.Drawing.Size(783, 543)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Dati orari"
    Me.TabPage2.UseVisualStyleBackColor = true
    '
    'TabControl2
    '
    Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.TabControl2.Controls.Add(Me.TabPage3)
    Me.TabControl2.Controls.Add(Me.TabPage4)
    Me.TabControl2.Location = New System.Drawing.Point(7, 73)
    Me.TabControl2.Name = "TabControl2"
    Me.TabControl2.SelectedIndex = 0
    Me.TabControl2.Size = New System.Drawing.Size(767, 467)
    Me.TabControl2.TabIndex = 54
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.PicTemp)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage3.Size = New System.Drawing.Size(759, 441)
    Me.TabPage3.TabIndex = 0
    Me.TabPage3.Text = "Temperatura"
    Me.TabPage3.UseVisualStyleBackColor = true
    '
    'PicTemp
    '
    Me.PicTemp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PicTemp.Location = New System.Drawing.Point(7, 6)
    Me.PicTemp.Name = "PicTemp"
    Me.PicTemp.Size = New System.Drawing.Size(747, 432)
    Me.PicTemp.TabIndex = 1
    Me.PicTemp.TabStop = false
    '
    'TabPage4
    '
    Me.TabPage4.Controls.Add(Me.PicRad)
    Me.TabPage4.Controls.Add(Me.pnlVert)
    Me.TabPage4.Controls.Add(Me.ChkRadTot)
    Me.TabPage4.Controls.Add(Me.PnlNero)
    Me.TabPage4.Controls.Add(Me.ChkRadDir)
    Me.TabPage4.Controls.Add(Me.PnlVerde)
    Me.TabPage4.Controls.Add(Me.ChkRadDiff)
    Me.TabPage4.Controls.Add(Me.PnlRosso)
    Me.TabPage4.Location = New System.Drawing.Point(4, 22)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage4.Size = New System.Drawing.Size(759, 441)
    Me.TabPage4.TabIndex = 1
    Me.TabPage4.Text = "Radiazione"
    Me.TabPage4.UseVisualStyleBackColor = true
    '
    'PicRad
    '
    Me.PicRad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PicRad.Location = New System.Drawing.Point(7, 144)
    Me.PicRad.Name = "PicRad"
    Me.PicRad.Size = New System.Drawing.Size(747, 294)
    Me.PicRad.TabIndex = 0
    Me.PicRad.TabStop = false
    '
    'pnlVert
    '
    Me.pnlVert.Controls.Add(Me.RbtOrientOrizz)
    Me.pnlVert.Controls.Add(Me.rbtOrientSO)
    Me.pnlVert.Controls.Add(Me.rbtOrientO)
    Me.pnlVert.Controls.Add(Me.rbtOrientNO)
    Me.pnlVert.Controls.Add(Me.rbtOrientN)
    Me.pnlVert.Controls.Add(Me.rbtOrientNE)
    Me.pnlVert.Controls.Add(Me.rbtOrientE)
    Me.pnlVert.Controls.Add(Me.rbtOrientSE)
    Me.pnlVert.Controls.Add(Me.rbtOrientS)
    Me.pnlVert.Controls.Add(Me.PictureBox3)
    Me.pnlVert.Location = New System.Drawing.Point(6, 6)
    Me.pnlVert.Name = "pnlVert"
    Me.pnlVert.Size = New System.Drawing.Size(246, 128)
    Me.pnlVert.TabIndex = 41
    '
    'RbtOrientOrizz
    '
    Me.RbtOrientOrizz.AutoSize = true
    Me.RbtOrientOrizz.Checked = true
    Me.RbtOrientOrizz.Location = New System.Drawing.Point(165, 101)
    Me.RbtOrientOrizz.Name = "RbtOrientOrizz"
    Me.RbtOrientOrizz.Size = New System.Drawing.Size(77, 17)
    Me.RbtOrientOrizz.TabIndex = 0
    Me.RbtOrientOrizz.TabStop = true
    Me.RbtOrientOrizz.Tag = "0"
    Me.RbtOrientOrizz.Text = "Orizzontale"
    Me.RbtOrientOrizz.UseVisualStyleBackColor = true
    '
    'rbtOrientSO
    '
    Me.rbtOrientSO.AutoSize = true
    Me.rbtOrientSO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.rbtOrientSO.Location = New System.Drawing.Point(12, 88)
    Me.rbtOrientSO.Name = "rbtOrientSO"
    Me.rbtOrientSO.Size = New System.Drawing.Size(40, 17)
    Me.rbtOrientSO.TabIndex = 8
    Me.rbtOrientSO.Tag = "45"
    Me.rbtOrientSO.Text = "SO"
    Me.rbtOrientSO.UseVisualStyleBackColor = true
    '
    'rbtOrientO
    '
    Me.rbtOrientO.AutoSize = true
    Me.rbtOrientO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.rbtOrientO.Location = New System.Drawing.Point(4, 52)
    Me.rbtOrientO.Name = "rbtOrientO"
    Me.rbtOrientO.Size = New System.Drawing.Size(33, 17)
    Me.rbtOrientO.TabIndex = 7
    Me.rbtOrientO.Tag = "90"
    Me.rbtOrientO.Text = "O"
    Me.rbtOrientO.UseVisualStyleBackColor = true
    '
    'rbtOrientNO
    '
    Me.rbtOrientNO.AutoSize = true
    Me.rbtOrientNO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.rbtOrientNO.Location = New System.Drawing.Point(11, 19)
    Me.rbtOrientNO.Name = "rbtOrientNO"
    Me.rbtOrientNO.Size = New System.Drawing.Size(41, 17)
    Me.rbtOrientNO.TabIndex = 6
    Me.rbtOrientNO.Tag = "135"
    Me.rbtOrientNO.Text = "NO"
    Me.rbtOrientNO.UseVisualStyleBackColor = true
    '
    'rbtOrientN
    '
    Me.rbtOrientN.AutoSize = true
    Me.rbtOrientN.Location = New System.Drawing.Point(73, 3)
    Me.rbtOrientN.Name = "rbtOrientN"
    Me.rbtOrientN.Size = New System.Drawing.Size(33, 17)
    Me.rbtOrientN.TabIndex = 5
    Me.rbtOrientN.Tag = "180"
    Me.rbtOrientN.Text = "N"
    Me.rbtOrientN.UseVisualStyleBackColor = true
    '
    'rbtOrientNE
    '
    Me.rbtOrientNE.AutoSize = true
    Me.rbtOrientNE.Location = New System.Drawing.Point(111, 19)
    Me.rbtOrientNE.Name = "rbtOrientNE"
    Me.rbtOrientNE.Size = New System.Drawing.Size(40, 17)
    Me.rbtOrientNE.TabIndex = 4
    Me.rbtOrientNE.Tag = "-135"
    Me.rbtOrientNE.Text = "NE"
    Me.rbtOrientNE.UseVisualStyleBackColor = true
    '
    'rbtOrientE
    '
    Me.rbtOrientE.AutoSize = true
    Me.rbtOrientE.Location = New System.Drawing.Point(123, 52)
    Me.rbtOrientE.Name = "rbtOrientE"
    Me.rbtOrientE.Size = New System.Drawing.Size(32, 17)
    Me.rbtOrientE.TabIndex = 3
    Me.rbtOrientE.Tag = "-90"
    Me.rbtOrientE.Text = "E"
    Me.rbtOrientE.UseVisualStyleBackColor = true
    '
    'rbtOrientSE
    '
    Me.rbtOrientSE.AutoSize = true
    Me.rbtOrientSE.Location = New System.Drawing.Point(111, 88)
    Me.rbtOrientSE.Name = "rbtOrientSE"
    Me.rbtOrientSE.Size = New System.Drawing.Size(39, 17)
    Me.rbtOrientSE.TabIndex = 2
    Me.rbtOrientSE.Tag = "-45"
    Me.rbtOrientSE.Text = "SE"
    Me.rbtOrientSE.UseVisualStyleBackColor = true
    '
    'rbtOrientS
    '
    Me.rbtOrientS.AutoSize = true
    Me.rbtOrientS.Location = New System.Drawing.Point(73, 101)
    Me.rbtOrientS.Name = "rbtOrientS"
    Me.rbtOrientS.Size = New System.Drawing.Size(32, 17)
    Me.rbtOrientS.TabIndex = 1
    Me.rbtOrientS.Tag = "0"
    Me.rbtOrientS.Text = "S"
    Me.rbtOrientS.UseVisualStyleBackColor = true
    '
    'PictureBox3
    '
    Me.PictureBox3.Image = My.Resources.Resources.orient
    Me.PictureBox3.Location = New System.Drawing.Point(35, 16)
    Me.PictureBox3.Name = "PictureBox3"
    Me.PictureBox3.Size = New System.Drawing.Size(89, 87)
    Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.PictureBox3.TabIndex = 0
    Me.PictureBox3.TabStop = false
    '
    'ChkRadTot
    '
    Me.ChkRadTot.AutoSize = true
    Me.ChkRadTot.Checked = true
    Me.ChkRadTot.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ChkRadTot.Location = New System.Drawing.Point(265, 87)
    Me.ChkRadTot.Name = "ChkRadTot"
    Me.ChkRadTot.Size = New System.Drawing.Size(152, 17)
    Me.ChkRadTot.TabIndex = 51
    Me.ChkRadTot.Tag = "2"
    Me.ChkRadTot.Text = "Radiazione totale orientata"
    Me.ChkRadTot.UseVisualStyleBackColor = true
    '
    'PnlNero
    '
    Me.PnlNero.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PnlNero.BackColor = System.Drawing.Color.Black
    Me.PnlNero.Location = New System.Drawing.Point(262, 40)
    Me.PnlNero.Name = "PnlNero"
    Me.PnlNero.Size = New System.Drawing.Size(225, 2)
    Me.PnlNero.TabIndex = 43
    '
    'ChkRadDir
    '
    Me.ChkRadDir.AutoSize = true
    Me.ChkRadDir.Location = New System.Drawing.Point(265, 55)
    Me.ChkRadDir.Name = "ChkRadDir"
    Me.ChkRadDir.Size = New System.Drawing.Size(209, 17)
    Me.ChkRadDir.TabIndex = 50
    Me.ChkRadDir.Tag = "1"
    Me.ChkRadDir.Text = "Radiazione diretta sul piano orizzontale"
    Me.ChkRadDir.UseVisualStyleBackColor = true
    '
    'PnlVerde
    '
    Me.PnlVerde.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PnlVerde.BackColor = System.Drawing.Color.Green
    Me.PnlVerde.Location = New System.Drawing.Point(262, 73)
    Me.PnlVerde.Name = "PnlVerde"
    Me.PnlVerde.Size = New System.Drawing.Size(225, 2)
    Me.PnlVerde.TabIndex = 45
    '
    'ChkRadDiff
    '
    Me.ChkRadDiff.AutoSize = true
    Me.ChkRadDiff.Location = New System.Drawing.Point(265, 22)
    Me.ChkRadDiff.Name = "ChkRadDiff"
    Me.ChkRadDiff.Size = New System.Drawing.Size(113, 17)
    Me.ChkRadDiff.TabIndex = 49
    Me.ChkRadDiff.Tag = "0"
    Me.ChkRadDiff.Text = "Radiazione diffusa"
    Me.ChkRadDiff.UseVisualStyleBackColor = true
    '
    'PnlRosso
    '
    Me.PnlRosso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PnlRosso.BackColor = System.Drawing.Color.Red
    Me.PnlRosso.Location = New System.Drawing.Point(262, 105)
    Me.PnlRosso.Name = "PnlRosso"
    Me.PnlRosso.Size = New System.Drawing.Size(225, 2)
    Me.PnlRosso.TabIndex = 47
    '
    'GrpVis
    '
    Me.GrpVis.Controls.Add(Me.Label6)
    Me.GrpVis.Controls.Add(Me.Label5)
    Me.GrpVis.Controls.Add(Me.DtpFinVis)
    Me.GrpVis.Controls.Add(Me.DtpIniVis)
    Me.GrpVis.Location = New System.Drawing.Point(9, 10)
    Me.GrpVis.Name = "GrpVis"
    Me.GrpVis.Size = New System.Drawing.Size(517, 57)
    Me.GrpVis.TabIndex = 53
    Me.GrpVis.TabStop = false
    Me.GrpVis.Text = "Visualizza"
    '
    'Label6
    '
    Me.Label6.AutoSize = true
    Me.Label6.Location = New System.Drawing.Point(279, 22)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(13, 13)
    Me.Label6.TabIndex = 34
    Me.Label6.Text = "a"
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.Location = New System.Drawing.Point(21, 22)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(19, 13)
    Me.Label5.TabIndex = 33
    Me.Label5.Text = "da"
    '
    'DtpFinVis
    '
    Me.DtpFinVis.Location = New System.Drawing.Point(298, 20)
    Me.DtpFinVis.MaxDate = New Date(2015, 12, 31, 0, 0, 0, 0)
    Me.DtpFinVis.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
    Me.DtpFinVis.Name = "DtpFinVis"
    Me.DtpFinVis.Size = New System.Drawing.Size(200, 20)
    Me.DtpFinVis.TabIndex = 32
    Me.DtpFinVis.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
    '
    'DtpIniVis
    '
    Me.DtpIniVis.Location = New System.Drawing.Point(45, 20)
    Me.DtpIniVis.MaxDate = New Date(2015, 12, 31, 0, 0, 0, 0)
    Me.DtpIniVis.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
    Me.DtpIniVis.Name = "DtpIniVis"
    Me.DtpIniVis.Size = New System.Drawing.Size(200, 20)
    Me.DtpIniVis.TabIndex = 31
    Me.DtpIniVis.Value = New Date(2015, 1, 1, 0, 0, 0, 0)
    '
    'FrmRadI
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.ClientSize = New System.Drawing.Size(804, 580)
    Me.Controls.Add(Me.TabControl1)
    Me.Icon = My.Resources.Resources.pan
    Me.Name = "FrmRadI"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Visualizzazione dati climatici"
    Me.TabControl1.ResumeLayout(false)
    Me.TabPage1.ResumeLayout(false)
    Me.TabPage1.PerformLayout
    CType(Me.ChCli,System.ComponentModel.ISupportInitialize).EndInit
    Me.TabPage2.ResumeLayout(false)
    Me.TabControl2.ResumeLayout(false)
    Me.TabPage3.ResumeLayout(false)
    CType(Me.PicTemp,System.ComponentModel.ISupportInitialize).EndInit
    Me.TabPage4.ResumeLayout(false)
    Me.TabPage4.PerformLayout
    CType(Me.PicRad,System.ComponentModel.ISupportInitialize).EndInit
    Me.pnlVert.ResumeLayout(false)
    Me.pnlVert.PerformLayout
    CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).EndInit
    Me.GrpVis.ResumeLayout(false)
    Me.GrpVis.PerformLayout
    Me.ResumeLayout(false)

End Sub

  Friend WithEvents TabControl1 As TabControl
  Friend WithEvents TabPage1 As TabPage
  Friend WithEvents TabPage2 As TabPage
  Friend WithEvents TabControl2 As TabControl
  Friend WithEvents TabPage3 As TabPage
  Friend WithEvents PicTemp As PictureBox
  Friend WithEvents TabPage4 As TabPage
  Friend WithEvents PicRad As PictureBox
  Friend WithEvents pnlVert As Panel
  Friend WithEvents RbtOrientOrizz As RadioButton
  Friend WithEvents rbtOrientSO As RadioButton
  Friend WithEvents rbtOrientO As RadioButton
  Friend WithEvents rbtOrientNO As RadioButton
  Friend WithEvents rbtOrientN As RadioButton
  Friend WithEvents rbtOrientNE As RadioButton
  Friend WithEvents rbtOrientE As RadioButton
  Friend WithEvents rbtOrientSE As RadioButton
  Friend WithEvents rbtOrientS As RadioButton
  Friend WithEvents PictureBox3 As PictureBox
  Friend WithEvents ChkRadTot As CheckBox
  Friend WithEvents PnlNero As Panel
  Friend WithEvents ChkRadDir As CheckBox
  Friend WithEvents PnlVerde As Panel
  Friend WithEvents ChkRadDiff As CheckBox
  Friend WithEvents PnlRosso As Panel
  Friend WithEvents GrpVis As GroupBox
  Friend WithEvents Label6 As Label
  Friend WithEvents Label5 As Label
  Friend WithEvents DtpFinVis As DateTimePicker
  Friend WithEvents DtpIniVis As DateTimePicker
  Friend WithEvents RbtGrafIrrNord As RadioButton
  Friend WithEvents RbtGrafIrrEO As RadioButton
  Friend WithEvents RbtGrafIrrSud As RadioButton
  Friend WithEvents RbtGrafIrrOrizz As RadioButton
  Friend WithEvents RbtGrafUrel As RadioButton
  Friend WithEvents RbtGrafPress As RadioButton
  Friend WithEvents RbtGrafTemp As RadioButton
  Friend WithEvents ChCli As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
