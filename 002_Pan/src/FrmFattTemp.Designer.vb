<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmFattTemp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFattTemp))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkBdefault = New System.Windows.Forms.CheckBox()
        Me.fraDatiNoti = New System.Windows.Forms.GroupBox()
        Me.btnStandard = New System.Windows.Forms.Button()
        Me.rbtDati2 = New System.Windows.Forms.RadioButton()
        Me.rbtDati1 = New System.Windows.Forms.RadioButton()
        Me.rbtDati0 = New System.Windows.Forms.RadioButton()
        Me.fraCostanti = New System.Windows.Forms.GroupBox()
        Me.txtTempInt = New System.Windows.Forms.TextBox()
        Me.txtUmid = New System.Windows.Forms.TextBox()
        Me._lblTempInt_0 = New System.Windows.Forms.Label()
        Me._lblTempInt_1 = New System.Windows.Forms.Label()
        Me._lblTempInt_2 = New System.Windows.Forms.Label()
        Me._lblTempInt_3 = New System.Windows.Forms.Label()
        Me.fraConcVap = New System.Windows.Forms.GroupBox()
        Me.rbtClasse1 = New System.Windows.Forms.RadioButton()
        Me.rbtClasse2 = New System.Windows.Forms.RadioButton()
        Me.rbtClasse3 = New System.Windows.Forms.RadioButton()
        Me.rbtClasse4 = New System.Windows.Forms.RadioButton()
        Me.rbtClasse5 = New System.Windows.Forms.RadioButton()
        Me.fraProdVap = New System.Windows.Forms.GroupBox()
        Me.txtProdVap = New System.Windows.Forms.TextBox()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me._lblTempInt_4 = New System.Windows.Forms.Label()
        Me._lblTempInt_5 = New System.Windows.Forms.Label()
        Me._lblTempInt_6 = New System.Windows.Forms.Label()
        Me._lblTempInt_7 = New System.Windows.Forms.Label()
        Me.fraRicAria = New System.Windows.Forms.GroupBox()
        Me.rbtNcost = New System.Windows.Forms.RadioButton()
        Me.rbtNtemp = New System.Windows.Forms.RadioButton()
        Me.pnlNcost = New System.Windows.Forms.Panel()
        Me.txtRicAria = New System.Windows.Forms.TextBox()
        Me._lblRicAria_0 = New System.Windows.Forms.Label()
        Me._lblRicAria_3 = New System.Windows.Forms.Label()
        Me.pnlNtemp = New System.Windows.Forms.Panel()
        Me.txtRicAria0 = New System.Windows.Forms.TextBox()
        Me.txtRicAria1 = New System.Windows.Forms.TextBox()
        Me._lblRicAria_5 = New System.Windows.Forms.Label()
        Me._lblRicAria_1 = New System.Windows.Forms.Label()
        Me._lblRicAria_4 = New System.Windows.Forms.Label()
        Me._lblRicAria_2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblBreak = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblNVerif = New System.Windows.Forms.Label()
        Me.LblVerif = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PnlFrsi = New System.Windows.Forms.Panel()
        Me.LblFrsi1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblR = New System.Windows.Forms.Label()
        Me.lblConfr1Rmin100 = New System.Windows.Forms.Label()
        Me.lblConfr2Rmin100 = New System.Windows.Forms.Label()
        Me.lblConfrRmin80 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblRis_0 = New System.Windows.Forms.Label()
        Me._lblRis_1 = New System.Windows.Forms.Label()
        Me._lblRis_2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMese100 = New System.Windows.Forms.Label()
        Me.lblMese80 = New System.Windows.Forms.Label()
        Me.lblRmin100 = New System.Windows.Forms.Label()
        Me.lblRmin80 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdFattTemp = New System.Windows.Forms.DataGridView()
        Me.tempEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressSat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempSupMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpAmbConf = New System.Windows.Forms.GroupBox()
        Me.txtBtr = New System.Windows.Forms.TextBox()
        Me.lblFattCorr = New System.Windows.Forms.Label()
        Me.cboAmbConf = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.fraDatiNoti.SuspendLayout()
        Me.fraCostanti.SuspendLayout()
        Me.fraConcVap.SuspendLayout()
        Me.fraProdVap.SuspendLayout()
        Me.fraRicAria.SuspendLayout()
        Me.pnlNcost.SuspendLayout()
        Me.pnlNtemp.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.PnlFrsi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdFattTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAmbConf.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.PnlFrsi)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.grdFattTemp)
        Me.Panel1.Controls.Add(Me.grpAmbConf)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1077, 690)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkBdefault)
        Me.Panel2.Controls.Add(Me.fraDatiNoti)
        Me.Panel2.Controls.Add(Me.fraCostanti)
        Me.Panel2.Controls.Add(Me.fraConcVap)
        Me.Panel2.Controls.Add(Me.fraProdVap)
        Me.Panel2.Location = New System.Drawing.Point(2, 669)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(997, 221)
        Me.Panel2.TabIndex = 47
        '
        'chkBdefault
        '
        Me.chkBdefault.AutoSize = True
        Me.chkBdefault.Location = New System.Drawing.Point(31, 23)
        Me.chkBdefault.Name = "chkBdefault"
        Me.chkBdefault.Size = New System.Drawing.Size(179, 17)
        Me.chkBdefault.TabIndex = 46
        Me.chkBdefault.Text = "Condizioni di default del progetto"
        Me.chkBdefault.UseVisualStyleBackColor = True
        '
        'fraDatiNoti
        '
        Me.fraDatiNoti.BackColor = System.Drawing.Color.White
        Me.fraDatiNoti.Controls.Add(Me.btnStandard)
        Me.fraDatiNoti.Controls.Add(Me.rbtDati2)
        Me.fraDatiNoti.Controls.Add(Me.rbtDati1)
        Me.fraDatiNoti.Controls.Add(Me.rbtDati0)
        Me.fraDatiNoti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDatiNoti.Location = New System.Drawing.Point(13, 57)
        Me.fraDatiNoti.Name = "fraDatiNoti"
        Me.fraDatiNoti.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDatiNoti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDatiNoti.Size = New System.Drawing.Size(427, 148)
        Me.fraDatiNoti.TabIndex = 44
        Me.fraDatiNoti.TabStop = False
        Me.fraDatiNoti.Text = "Dati noti"
        '
        'btnStandard
        '
        Me.btnStandard.BackColor = System.Drawing.SystemColors.Control
        Me.btnStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStandard.Location = New System.Drawing.Point(317, 54)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStandard.Size = New System.Drawing.Size(100, 50)
        Me.btnStandard.TabIndex = 3
        Me.btnStandard.Text = "Condizioni standard " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DM 26/06/15"
        Me.btnStandard.UseVisualStyleBackColor = False
        '
        'rbtDati2
        '
        Me.rbtDati2.BackColor = System.Drawing.Color.White
        Me.rbtDati2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtDati2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtDati2.Location = New System.Drawing.Point(17, 112)
        Me.rbtDati2.Name = "rbtDati2"
        Me.rbtDati2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtDati2.Size = New System.Drawing.Size(217, 17)
        Me.rbtDati2.TabIndex = 2
        Me.rbtDati2.Tag = "2"
        Me.rbtDati2.Text = "Ricambio d'aria e produzione di vapore"
        Me.rbtDati2.UseVisualStyleBackColor = False
        '
        'rbtDati1
        '
        Me.rbtDati1.BackColor = System.Drawing.Color.White
        Me.rbtDati1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtDati1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtDati1.Location = New System.Drawing.Point(17, 76)
        Me.rbtDati1.Name = "rbtDati1"
        Me.rbtDati1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtDati1.Size = New System.Drawing.Size(287, 17)
        Me.rbtDati1.TabIndex = 1
        Me.rbtDati1.Tag = "1"
        Me.rbtDati1.Text = "Temperatura interna e umidità interna relativa costanti"
        Me.rbtDati1.UseVisualStyleBackColor = False
        '
        'rbtDati0
        '
        Me.rbtDati0.BackColor = System.Drawing.Color.White
        Me.rbtDati0.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtDati0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtDati0.Location = New System.Drawing.Point(17, 40)
        Me.rbtDati0.Name = "rbtDati0"
        Me.rbtDati0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtDati0.Size = New System.Drawing.Size(245, 17)
        Me.rbtDati0.TabIndex = 0
        Me.rbtDati0.Tag = "0"
        Me.rbtDati0.Text = "Classe di concentrazione del vapore all'interno"
        Me.rbtDati0.UseVisualStyleBackColor = False
        '
        'fraCostanti
        '
        Me.fraCostanti.BackColor = System.Drawing.Color.White
        Me.fraCostanti.Controls.Add(Me.txtTempInt)
        Me.fraCostanti.Controls.Add(Me.txtUmid)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_0)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_1)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_2)
        Me.fraCostanti.Controls.Add(Me._lblTempInt_3)
        Me.fraCostanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCostanti.Location = New System.Drawing.Point(448, 5)
        Me.fraCostanti.Name = "fraCostanti"
        Me.fraCostanti.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCostanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCostanti.Size = New System.Drawing.Size(386, 200)
        Me.fraCostanti.TabIndex = 38
        Me.fraCostanti.TabStop = False
        '
        'txtTempInt
        '
        Me.txtTempInt.AcceptsReturn = True
        Me.txtTempInt.BackColor = System.Drawing.SystemColors.Window
        Me.txtTempInt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTempInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempInt.Location = New System.Drawing.Point(219, 62)
        Me.txtTempInt.MaxLength = 0
        Me.txtTempInt.Name = "txtTempInt"
        Me.txtTempInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTempInt.Size = New System.Drawing.Size(50, 20)
        Me.txtTempInt.TabIndex = 1
        Me.txtTempInt.Text = "20"
        '
        'txtUmid
        '
        Me.txtUmid.AcceptsReturn = True
        Me.txtUmid.BackColor = System.Drawing.SystemColors.Window
        Me.txtUmid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUmid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUmid.Location = New System.Drawing.Point(219, 122)
        Me.txtUmid.MaxLength = 0
        Me.txtUmid.Name = "txtUmid"
        Me.txtUmid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUmid.Size = New System.Drawing.Size(50, 20)
        Me.txtUmid.TabIndex = 4
        Me.txtUmid.Text = "65"
        '
        '_lblTempInt_0
        '
        Me._lblTempInt_0.AutoSize = True
        Me._lblTempInt_0.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_0.Location = New System.Drawing.Point(108, 64)
        Me._lblTempInt_0.Name = "_lblTempInt_0"
        Me._lblTempInt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_0.Size = New System.Drawing.Size(105, 13)
        Me._lblTempInt_0.TabIndex = 0
        Me._lblTempInt_0.Text = "Temperatura interna:"
        Me._lblTempInt_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblTempInt_1
        '
        Me._lblTempInt_1.AutoSize = True
        Me._lblTempInt_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_1.Location = New System.Drawing.Point(273, 64)
        Me._lblTempInt_1.Name = "_lblTempInt_1"
        Me._lblTempInt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_1.Size = New System.Drawing.Size(18, 13)
        Me._lblTempInt_1.TabIndex = 2
        Me._lblTempInt_1.Text = "°C"
        '
        '_lblTempInt_2
        '
        Me._lblTempInt_2.AutoSize = True
        Me._lblTempInt_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_2.Location = New System.Drawing.Point(273, 123)
        Me._lblTempInt_2.Name = "_lblTempInt_2"
        Me._lblTempInt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_2.Size = New System.Drawing.Size(15, 13)
        Me._lblTempInt_2.TabIndex = 5
        Me._lblTempInt_2.Text = "%"
        '
        '_lblTempInt_3
        '
        Me._lblTempInt_3.AutoSize = True
        Me._lblTempInt_3.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_3.Location = New System.Drawing.Point(97, 123)
        Me._lblTempInt_3.Name = "_lblTempInt_3"
        Me._lblTempInt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_3.Size = New System.Drawing.Size(117, 13)
        Me._lblTempInt_3.TabIndex = 3
        Me._lblTempInt_3.Text = "Umidità relativa interna:"
        Me._lblTempInt_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraConcVap
        '
        Me.fraConcVap.BackColor = System.Drawing.Color.White
        Me.fraConcVap.Controls.Add(Me.rbtClasse1)
        Me.fraConcVap.Controls.Add(Me.rbtClasse2)
        Me.fraConcVap.Controls.Add(Me.rbtClasse3)
        Me.fraConcVap.Controls.Add(Me.rbtClasse4)
        Me.fraConcVap.Controls.Add(Me.rbtClasse5)
        Me.fraConcVap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraConcVap.Location = New System.Drawing.Point(448, 5)
        Me.fraConcVap.Name = "fraConcVap"
        Me.fraConcVap.Padding = New System.Windows.Forms.Padding(0)
        Me.fraConcVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConcVap.Size = New System.Drawing.Size(536, 200)
        Me.fraConcVap.TabIndex = 45
        Me.fraConcVap.TabStop = False
        Me.fraConcVap.Text = "Classi di concentrazione del vapore all'interno degli ambienti"
        Me.fraConcVap.Visible = False
        '
        'rbtClasse1
        '
        Me.rbtClasse1.AutoSize = True
        Me.rbtClasse1.BackColor = System.Drawing.Color.White
        Me.rbtClasse1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtClasse1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtClasse1.Location = New System.Drawing.Point(25, 38)
        Me.rbtClasse1.Name = "rbtClasse1"
        Me.rbtClasse1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtClasse1.Size = New System.Drawing.Size(380, 17)
        Me.rbtClasse1.TabIndex = 6
        Me.rbtClasse1.Tag = "1"
        Me.rbtClasse1.Text = "Classe 1 - Magazzini per stoccaggio di materiale secco, edifici non occupati"
        Me.rbtClasse1.UseVisualStyleBackColor = False
        '
        'rbtClasse2
        '
        Me.rbtClasse2.AutoSize = True
        Me.rbtClasse2.BackColor = System.Drawing.Color.White
        Me.rbtClasse2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtClasse2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtClasse2.Location = New System.Drawing.Point(25, 69)
        Me.rbtClasse2.Name = "rbtClasse2"
        Me.rbtClasse2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtClasse2.Size = New System.Drawing.Size(358, 17)
        Me.rbtClasse2.TabIndex = 5
        Me.rbtClasse2.Tag = "2"
        Me.rbtClasse2.Text = "Classe 2 - Uffici, negozi, alloggi con ventilazione meccanica controllata"
        Me.rbtClasse2.UseVisualStyleBackColor = False
        '
        'rbtClasse3
        '
        Me.rbtClasse3.AutoSize = True
        Me.rbtClasse3.BackColor = System.Drawing.Color.White
        Me.rbtClasse3.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtClasse3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtClasse3.Location = New System.Drawing.Point(25, 100)
        Me.rbtClasse3.Name = "rbtClasse3"
        Me.rbtClasse3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtClasse3.Size = New System.Drawing.Size(503, 17)
        Me.rbtClasse3.TabIndex = 3
        Me.rbtClasse3.Tag = "3"
        Me.rbtClasse3.Text = "Classe 3 - Alloggi senza ventilazione meccanica controllata, edifici con indice di " &
    "affollamento non noto"
        Me.rbtClasse3.UseVisualStyleBackColor = False
        '
        'rbtClasse4
        '
        Me.rbtClasse4.AutoSize = True
        Me.rbtClasse4.BackColor = System.Drawing.Color.White
        Me.rbtClasse4.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtClasse4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtClasse4.Location = New System.Drawing.Point(25, 131)
        Me.rbtClasse4.Name = "rbtClasse4"
        Me.rbtClasse4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtClasse4.Size = New System.Drawing.Size(187, 17)
        Me.rbtClasse4.TabIndex = 2
        Me.rbtClasse4.Tag = "4"
        Me.rbtClasse4.Text = "Classe 4 - Palestre, cucine, mense"
        Me.rbtClasse4.UseVisualStyleBackColor = False
        '
        'rbtClasse5
        '
        Me.rbtClasse5.AutoSize = True
        Me.rbtClasse5.BackColor = System.Drawing.Color.White
        Me.rbtClasse5.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtClasse5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtClasse5.Location = New System.Drawing.Point(25, 162)
        Me.rbtClasse5.Name = "rbtClasse5"
        Me.rbtClasse5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtClasse5.Size = New System.Drawing.Size(349, 17)
        Me.rbtClasse5.TabIndex = 1
        Me.rbtClasse5.Tag = "5"
        Me.rbtClasse5.Text = "Classe 5 - Edifici particolari, per esempio lavanderie, distillerie, piscine"
        Me.rbtClasse5.UseVisualStyleBackColor = False
        '
        'fraProdVap
        '
        Me.fraProdVap.BackColor = System.Drawing.Color.White
        Me.fraProdVap.Controls.Add(Me.txtProdVap)
        Me.fraProdVap.Controls.Add(Me.txtVolume)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_4)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_5)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_6)
        Me.fraProdVap.Controls.Add(Me._lblTempInt_7)
        Me.fraProdVap.Controls.Add(Me.fraRicAria)
        Me.fraProdVap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProdVap.Location = New System.Drawing.Point(448, 5)
        Me.fraProdVap.Name = "fraProdVap"
        Me.fraProdVap.Padding = New System.Windows.Forms.Padding(0)
        Me.fraProdVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProdVap.Size = New System.Drawing.Size(386, 200)
        Me.fraProdVap.TabIndex = 37
        Me.fraProdVap.TabStop = False
        Me.fraProdVap.Visible = False
        '
        'txtProdVap
        '
        Me.txtProdVap.AcceptsReturn = True
        Me.txtProdVap.BackColor = System.Drawing.SystemColors.Window
        Me.txtProdVap.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProdVap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProdVap.Location = New System.Drawing.Point(242, 19)
        Me.txtProdVap.MaxLength = 0
        Me.txtProdVap.Name = "txtProdVap"
        Me.txtProdVap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProdVap.Size = New System.Drawing.Size(50, 20)
        Me.txtProdVap.TabIndex = 1
        Me.txtProdVap.Text = "0.4"
        '
        'txtVolume
        '
        Me.txtVolume.AcceptsReturn = True
        Me.txtVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume.Location = New System.Drawing.Point(242, 51)
        Me.txtVolume.MaxLength = 0
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolume.Size = New System.Drawing.Size(50, 20)
        Me.txtVolume.TabIndex = 4
        '
        '_lblTempInt_4
        '
        Me._lblTempInt_4.AutoSize = True
        Me._lblTempInt_4.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_4.Location = New System.Drawing.Point(296, 21)
        Me._lblTempInt_4.Name = "_lblTempInt_4"
        Me._lblTempInt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_4.Size = New System.Drawing.Size(30, 13)
        Me._lblTempInt_4.TabIndex = 2
        Me._lblTempInt_4.Text = "kg/h"
        '
        '_lblTempInt_5
        '
        Me._lblTempInt_5.AutoSize = True
        Me._lblTempInt_5.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_5.Location = New System.Drawing.Point(126, 21)
        Me._lblTempInt_5.Name = "_lblTempInt_5"
        Me._lblTempInt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_5.Size = New System.Drawing.Size(110, 13)
        Me._lblTempInt_5.TabIndex = 0
        Me._lblTempInt_5.Text = "Produzione di vapore:"
        Me._lblTempInt_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblTempInt_6
        '
        Me._lblTempInt_6.AutoSize = True
        Me._lblTempInt_6.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_6.Location = New System.Drawing.Point(296, 53)
        Me._lblTempInt_6.Name = "_lblTempInt_6"
        Me._lblTempInt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_6.Size = New System.Drawing.Size(18, 13)
        Me._lblTempInt_6.TabIndex = 5
        Me._lblTempInt_6.Text = "m³"
        '
        '_lblTempInt_7
        '
        Me._lblTempInt_7.AutoSize = True
        Me._lblTempInt_7.BackColor = System.Drawing.Color.Transparent
        Me._lblTempInt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempInt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTempInt_7.Location = New System.Drawing.Point(124, 53)
        Me._lblTempInt_7.Name = "_lblTempInt_7"
        Me._lblTempInt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempInt_7.Size = New System.Drawing.Size(109, 13)
        Me._lblTempInt_7.TabIndex = 3
        Me._lblTempInt_7.Text = "Volume dell'ambiente:"
        Me._lblTempInt_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraRicAria
        '
        Me.fraRicAria.BackColor = System.Drawing.Color.White
        Me.fraRicAria.Controls.Add(Me.rbtNcost)
        Me.fraRicAria.Controls.Add(Me.rbtNtemp)
        Me.fraRicAria.Controls.Add(Me.pnlNcost)
        Me.fraRicAria.Controls.Add(Me.pnlNtemp)
        Me.fraRicAria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRicAria.Location = New System.Drawing.Point(19, 78)
        Me.fraRicAria.Name = "fraRicAria"
        Me.fraRicAria.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRicAria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRicAria.Size = New System.Drawing.Size(349, 112)
        Me.fraRicAria.TabIndex = 0
        Me.fraRicAria.TabStop = False
        Me.fraRicAria.Text = "Ricambio d'aria"
        '
        'rbtNcost
        '
        Me.rbtNcost.BackColor = System.Drawing.Color.White
        Me.rbtNcost.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtNcost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtNcost.Location = New System.Drawing.Point(19, 38)
        Me.rbtNcost.Name = "rbtNcost"
        Me.rbtNcost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtNcost.Size = New System.Drawing.Size(113, 17)
        Me.rbtNcost.TabIndex = 0
        Me.rbtNcost.TabStop = True
        Me.rbtNcost.Tag = "1"
        Me.rbtNcost.Text = "costante"
        Me.rbtNcost.UseVisualStyleBackColor = False
        '
        'rbtNtemp
        '
        Me.rbtNtemp.BackColor = System.Drawing.Color.White
        Me.rbtNtemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtNtemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtNtemp.Location = New System.Drawing.Point(19, 61)
        Me.rbtNtemp.Name = "rbtNtemp"
        Me.rbtNtemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtNtemp.Size = New System.Drawing.Size(169, 35)
        Me.rbtNtemp.TabIndex = 1
        Me.rbtNtemp.TabStop = True
        Me.rbtNtemp.Tag = "0"
        Me.rbtNtemp.Text = "dipendente dalla temperatura esterna T:                  n=a+bT"
        Me.rbtNtemp.UseVisualStyleBackColor = False
        '
        'pnlNcost
        '
        Me.pnlNcost.Controls.Add(Me.txtRicAria)
        Me.pnlNcost.Controls.Add(Me._lblRicAria_0)
        Me.pnlNcost.Controls.Add(Me._lblRicAria_3)
        Me.pnlNcost.Location = New System.Drawing.Point(194, 23)
        Me.pnlNcost.Name = "pnlNcost"
        Me.pnlNcost.Size = New System.Drawing.Size(131, 43)
        Me.pnlNcost.TabIndex = 3
        '
        'txtRicAria
        '
        Me.txtRicAria.AcceptsReturn = True
        Me.txtRicAria.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria.Location = New System.Drawing.Point(29, 15)
        Me.txtRicAria.MaxLength = 0
        Me.txtRicAria.Name = "txtRicAria"
        Me.txtRicAria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria.TabIndex = 1
        Me.txtRicAria.Tag = "cost"
        Me.txtRicAria.Text = "0.5"
        '
        '_lblRicAria_0
        '
        Me._lblRicAria_0.AutoSize = True
        Me._lblRicAria_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_0.Location = New System.Drawing.Point(4, 17)
        Me._lblRicAria_0.Name = "_lblRicAria_0"
        Me._lblRicAria_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_0.Size = New System.Drawing.Size(19, 13)
        Me._lblRicAria_0.TabIndex = 0
        Me._lblRicAria_0.Text = "n="
        '
        '_lblRicAria_3
        '
        Me._lblRicAria_3.AutoSize = True
        Me._lblRicAria_3.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_3.Location = New System.Drawing.Point(84, 17)
        Me._lblRicAria_3.Name = "_lblRicAria_3"
        Me._lblRicAria_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_3.Size = New System.Drawing.Size(19, 13)
        Me._lblRicAria_3.TabIndex = 2
        Me._lblRicAria_3.Text = "h" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        Me._lblRicAria_3.Visible = False
        '
        'pnlNtemp
        '
        Me.pnlNtemp.Controls.Add(Me.txtRicAria0)
        Me.pnlNtemp.Controls.Add(Me.txtRicAria1)
        Me.pnlNtemp.Controls.Add(Me._lblRicAria_5)
        Me.pnlNtemp.Controls.Add(Me._lblRicAria_1)
        Me.pnlNtemp.Controls.Add(Me._lblRicAria_4)
        Me.pnlNtemp.Controls.Add(Me._lblRicAria_2)
        Me.pnlNtemp.Location = New System.Drawing.Point(195, 23)
        Me.pnlNtemp.Name = "pnlNtemp"
        Me.pnlNtemp.Size = New System.Drawing.Size(131, 79)
        Me.pnlNtemp.TabIndex = 4
        Me.pnlNtemp.Visible = False
        '
        'txtRicAria0
        '
        Me.txtRicAria0.AcceptsReturn = True
        Me.txtRicAria0.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria0.Location = New System.Drawing.Point(29, 15)
        Me.txtRicAria0.MaxLength = 0
        Me.txtRicAria0.Name = "txtRicAria0"
        Me.txtRicAria0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria0.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria0.TabIndex = 1
        Me.txtRicAria0.Tag = "0"
        Me.txtRicAria0.Text = "0.2"
        '
        'txtRicAria1
        '
        Me.txtRicAria1.AcceptsReturn = True
        Me.txtRicAria1.BackColor = System.Drawing.SystemColors.Window
        Me.txtRicAria1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRicAria1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRicAria1.Location = New System.Drawing.Point(29, 48)
        Me.txtRicAria1.MaxLength = 0
        Me.txtRicAria1.Name = "txtRicAria1"
        Me.txtRicAria1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRicAria1.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria1.TabIndex = 4
        Me.txtRicAria1.Tag = "1"
        Me.txtRicAria1.Text = "0.04"
        '
        '_lblRicAria_5
        '
        Me._lblRicAria_5.AutoSize = True
        Me._lblRicAria_5.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_5.Location = New System.Drawing.Point(84, 50)
        Me._lblRicAria_5.Name = "_lblRicAria_5"
        Me._lblRicAria_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_5.Size = New System.Drawing.Size(36, 13)
        Me._lblRicAria_5.TabIndex = 5
        Me._lblRicAria_5.Text = "(°Ch)" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        '
        '_lblRicAria_1
        '
        Me._lblRicAria_1.AutoSize = True
        Me._lblRicAria_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_1.Location = New System.Drawing.Point(4, 17)
        Me._lblRicAria_1.Name = "_lblRicAria_1"
        Me._lblRicAria_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_1.Size = New System.Drawing.Size(19, 13)
        Me._lblRicAria_1.TabIndex = 0
        Me._lblRicAria_1.Text = "a="
        '
        '_lblRicAria_4
        '
        Me._lblRicAria_4.AutoSize = True
        Me._lblRicAria_4.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_4.Location = New System.Drawing.Point(84, 17)
        Me._lblRicAria_4.Name = "_lblRicAria_4"
        Me._lblRicAria_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_4.Size = New System.Drawing.Size(19, 13)
        Me._lblRicAria_4.TabIndex = 2
        Me._lblRicAria_4.Text = "h" & Global.Microsoft.VisualBasic.ChrW(173) & "¹"
        '
        '_lblRicAria_2
        '
        Me._lblRicAria_2.AutoSize = True
        Me._lblRicAria_2.BackColor = System.Drawing.Color.Transparent
        Me._lblRicAria_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRicAria_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRicAria_2.Location = New System.Drawing.Point(4, 50)
        Me._lblRicAria_2.Name = "_lblRicAria_2"
        Me._lblRicAria_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRicAria_2.Size = New System.Drawing.Size(19, 13)
        Me._lblRicAria_2.TabIndex = 3
        Me._lblRicAria_2.Text = "b="
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblBreak)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.LblNVerif)
        Me.GroupBox4.Controls.Add(Me.LblVerif)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(616, 16)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(287, 159)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Legenda"
        '
        'LblBreak
        '
        Me.LblBreak.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LblBreak.ForeColor = System.Drawing.Color.Black
        Me.LblBreak.Location = New System.Drawing.Point(16, 104)
        Me.LblBreak.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblBreak.Name = "LblBreak"
        Me.LblBreak.Size = New System.Drawing.Size(22, 19)
        Me.LblBreak.TabIndex = 43
        Me.LblBreak.Text = "¡"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(47, 38)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Verificato"
        '
        'LblNVerif
        '
        Me.LblNVerif.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LblNVerif.ForeColor = System.Drawing.Color.Black
        Me.LblNVerif.Location = New System.Drawing.Point(16, 70)
        Me.LblNVerif.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNVerif.Name = "LblNVerif"
        Me.LblNVerif.Size = New System.Drawing.Size(22, 19)
        Me.LblNVerif.TabIndex = 42
        Me.LblNVerif.Text = "û"
        '
        'LblVerif
        '
        Me.LblVerif.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LblVerif.ForeColor = System.Drawing.Color.Black
        Me.LblVerif.Location = New System.Drawing.Point(16, 35)
        Me.LblVerif.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblVerif.Name = "LblVerif"
        Me.LblVerif.Size = New System.Drawing.Size(22, 19)
        Me.LblVerif.TabIndex = 41
        Me.LblVerif.Text = "ü"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(47, 107)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Verifica non richiesta"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(47, 72)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Non verificato"
        '
        'PnlFrsi
        '
        Me.PnlFrsi.BackColor = System.Drawing.Color.Red
        Me.PnlFrsi.Controls.Add(Me.LblFrsi1)
        Me.PnlFrsi.ForeColor = System.Drawing.Color.Red
        Me.PnlFrsi.Location = New System.Drawing.Point(15, 600)
        Me.PnlFrsi.Name = "PnlFrsi"
        Me.PnlFrsi.Size = New System.Drawing.Size(971, 58)
        Me.PnlFrsi.TabIndex = 41
        Me.PnlFrsi.Visible = False
        '
        'LblFrsi1
        '
        Me.LblFrsi1.BackColor = System.Drawing.Color.White
        Me.LblFrsi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblFrsi1.Location = New System.Drawing.Point(2, 2)
        Me.LblFrsi1.Name = "LblFrsi1"
        Me.LblFrsi1.Size = New System.Drawing.Size(967, 54)
        Me.LblFrsi1.TabIndex = 28
        Me.LblFrsi1.Text = resources.GetString("LblFrsi1.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblR)
        Me.GroupBox1.Controls.Add(Me.lblConfr1Rmin100)
        Me.GroupBox1.Controls.Add(Me.lblConfr2Rmin100)
        Me.GroupBox1.Controls.Add(Me.lblConfrRmin80)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me._lblRis_0)
        Me.GroupBox1.Controls.Add(Me._lblRis_1)
        Me.GroupBox1.Controls.Add(Me._lblRis_2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblMese100)
        Me.GroupBox1.Controls.Add(Me.lblMese80)
        Me.GroupBox1.Controls.Add(Me.lblRmin100)
        Me.GroupBox1.Controls.Add(Me.lblRmin80)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 16)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(574, 159)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verifiche igrotermiche superficiali"
        '
        'lblR
        '
        Me.lblR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblR.Location = New System.Drawing.Point(284, 19)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(50, 20)
        Me.lblR.TabIndex = 47
        Me.lblR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConfr1Rmin100
        '
        Me.lblConfr1Rmin100.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblConfr1Rmin100.ForeColor = System.Drawing.Color.Black
        Me.lblConfr1Rmin100.Location = New System.Drawing.Point(431, 71)
        Me.lblConfr1Rmin100.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConfr1Rmin100.Name = "lblConfr1Rmin100"
        Me.lblConfr1Rmin100.Size = New System.Drawing.Size(22, 19)
        Me.lblConfr1Rmin100.TabIndex = 46
        Me.lblConfr1Rmin100.Text = "q"
        '
        'lblConfr2Rmin100
        '
        Me.lblConfr2Rmin100.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblConfr2Rmin100.ForeColor = System.Drawing.Color.Black
        Me.lblConfr2Rmin100.Location = New System.Drawing.Point(457, 71)
        Me.lblConfr2Rmin100.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConfr2Rmin100.Name = "lblConfr2Rmin100"
        Me.lblConfr2Rmin100.Size = New System.Drawing.Size(22, 19)
        Me.lblConfr2Rmin100.TabIndex = 45
        Me.lblConfr2Rmin100.Text = "¡"
        '
        'lblConfrRmin80
        '
        Me.lblConfrRmin80.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblConfrRmin80.ForeColor = System.Drawing.Color.Black
        Me.lblConfrRmin80.Location = New System.Drawing.Point(431, 46)
        Me.lblConfrRmin80.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConfrRmin80.Name = "lblConfrRmin80"
        Me.lblConfrRmin80.Size = New System.Drawing.Size(22, 19)
        Me.lblConfrRmin80.TabIndex = 44
        Me.lblConfrRmin80.Text = "q"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "m²K/W"
        '
        '_lblRis_0
        '
        Me._lblRis_0.AutoSize = True
        Me._lblRis_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRis_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRis_0.Location = New System.Drawing.Point(15, 125)
        Me._lblRis_0.Name = "_lblRis_0"
        Me._lblRis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRis_0.Size = New System.Drawing.Size(206, 13)
        Me._lblRis_0.TabIndex = 0
        Me._lblRis_0.Text = "Mese critico per il rischio di condensa sup."
        Me._lblRis_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblRis_1
        '
        Me._lblRis_1.AutoSize = True
        Me._lblRis_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRis_1.Location = New System.Drawing.Point(15, 74)
        Me._lblRis_1.Name = "_lblRis_1"
        Me._lblRis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRis_1.Size = New System.Drawing.Size(220, 13)
        Me._lblRis_1.TabIndex = 16
        Me._lblRis_1.Text = "Resistenza minima per evitare condensa sup."
        Me._lblRis_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblRis_2
        '
        Me._lblRis_2.AutoSize = True
        Me._lblRis_2.BackColor = System.Drawing.Color.Transparent
        Me._lblRis_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRis_2.ForeColor = System.Drawing.Color.Black
        Me._lblRis_2.Location = New System.Drawing.Point(15, 23)
        Me._lblRis_2.Name = "_lblRis_2"
        Me._lblRis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRis_2.Size = New System.Drawing.Size(189, 13)
        Me._lblRis_2.TabIndex = 17
        Me._lblRis_2.Text = "Resistenza termica totale di progetto R"
        Me._lblRis_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(227, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Resistenza minima per evitare il rischio di muffa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMese100
        '
        Me.lblMese100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMese100.Location = New System.Drawing.Point(284, 122)
        Me.lblMese100.Name = "lblMese100"
        Me.lblMese100.Size = New System.Drawing.Size(75, 20)
        Me.lblMese100.TabIndex = 19
        Me.lblMese100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMese80
        '
        Me.lblMese80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMese80.Location = New System.Drawing.Point(284, 96)
        Me.lblMese80.Name = "lblMese80"
        Me.lblMese80.Size = New System.Drawing.Size(75, 20)
        Me.lblMese80.TabIndex = 27
        Me.lblMese80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRmin100
        '
        Me.lblRmin100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRmin100.Location = New System.Drawing.Point(284, 71)
        Me.lblRmin100.Name = "lblRmin100"
        Me.lblRmin100.Size = New System.Drawing.Size(50, 20)
        Me.lblRmin100.TabIndex = 20
        Me.lblRmin100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRmin80
        '
        Me.lblRmin80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRmin80.Location = New System.Drawing.Point(284, 45)
        Me.lblRmin80.Name = "lblRmin80"
        Me.lblRmin80.Size = New System.Drawing.Size(50, 20)
        Me.lblRmin80.TabIndex = 21
        Me.lblRmin80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(162, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Mese critico per il rischio di muffa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "m²K/W"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(340, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "m²K/W"
        '
        'grdFattTemp
        '
        Me.grdFattTemp.AllowUserToAddRows = False
        Me.grdFattTemp.AllowUserToDeleteRows = False
        Me.grdFattTemp.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdFattTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFattTemp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdFattTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFattTemp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tempEst, Me.pressEst, Me.Column4, Me.tempInt, Me.pressInt, Me.Column5, Me.pressSat, Me.tempSupMin, Me.Column2, Me.Column1, Me.Column3})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdFattTemp.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdFattTemp.Location = New System.Drawing.Point(15, 254)
        Me.grdFattTemp.Name = "grdFattTemp"
        Me.grdFattTemp.ReadOnly = True
        Me.grdFattTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdFattTemp.RowTemplate.ReadOnly = True
        Me.grdFattTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdFattTemp.ShowCellErrors = False
        Me.grdFattTemp.Size = New System.Drawing.Size(999, 339)
        Me.grdFattTemp.TabIndex = 39
        '
        'tempEst
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempEst.DefaultCellStyle = DataGridViewCellStyle5
        Me.tempEst.Frozen = True
        Me.tempEst.HeaderText = "Temperatura esterna [°C]"
        Me.tempEst.Name = "tempEst"
        Me.tempEst.ReadOnly = True
        Me.tempEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempEst.Width = 80
        '
        'pressEst
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressEst.DefaultCellStyle = DataGridViewCellStyle6
        Me.pressEst.Frozen = True
        Me.pressEst.HeaderText = "Pressione esterna [Pa]"
        Me.pressEst.Name = "pressEst"
        Me.pressEst.ReadOnly = True
        Me.pressEst.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressEst.Width = 80
        '
        'Column4
        '
        Me.Column4.Frozen = True
        Me.Column4.HeaderText = "Umidità relativa esterna [%]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 80
        '
        'tempInt
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempInt.DefaultCellStyle = DataGridViewCellStyle7
        Me.tempInt.Frozen = True
        Me.tempInt.HeaderText = "Temperatura interna [°C]"
        Me.tempInt.Name = "tempInt"
        Me.tempInt.ReadOnly = True
        Me.tempInt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempInt.Width = 80
        '
        'pressInt
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressInt.DefaultCellStyle = DataGridViewCellStyle8
        Me.pressInt.Frozen = True
        Me.pressInt.HeaderText = "Pressione interna [Pa]"
        Me.pressInt.Name = "pressInt"
        Me.pressInt.ReadOnly = True
        Me.pressInt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressInt.Width = 80
        '
        'Column5
        '
        Me.Column5.Frozen = True
        Me.Column5.HeaderText = "Umidità relativa interna [%]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 80
        '
        'pressSat
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pressSat.DefaultCellStyle = DataGridViewCellStyle9
        Me.pressSat.Frozen = True
        Me.pressSat.HeaderText = "Pressione superficiale minima rischio muffa [Pa]"
        Me.pressSat.Name = "pressSat"
        Me.pressSat.ReadOnly = True
        Me.pressSat.Width = 80
        '
        'tempSupMin
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempSupMin.DefaultCellStyle = DataGridViewCellStyle10
        Me.tempSupMin.Frozen = True
        Me.tempSupMin.HeaderText = "Temperatura superficiale minima rischio muffa [°C]"
        Me.tempSupMin.Name = "tempSupMin"
        Me.tempSupMin.ReadOnly = True
        Me.tempSupMin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tempSupMin.Width = 80
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Temperatura superficiale minima condensazione [°C]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Fattore di temperatura rischio muffa"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Fattore di temperatura condensazione"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'grpAmbConf
        '
        Me.grpAmbConf.Controls.Add(Me.txtBtr)
        Me.grpAmbConf.Controls.Add(Me.lblFattCorr)
        Me.grpAmbConf.Controls.Add(Me.cboAmbConf)
        Me.grpAmbConf.ForeColor = System.Drawing.Color.Black
        Me.grpAmbConf.Location = New System.Drawing.Point(15, 184)
        Me.grpAmbConf.Name = "grpAmbConf"
        Me.grpAmbConf.Size = New System.Drawing.Size(887, 61)
        Me.grpAmbConf.TabIndex = 40
        Me.grpAmbConf.TabStop = False
        Me.grpAmbConf.Text = "Tipo di ambiente non riscaldato"
        Me.grpAmbConf.Visible = False
        '
        'txtBtr
        '
        Me.txtBtr.AcceptsReturn = True
        Me.txtBtr.BackColor = System.Drawing.SystemColors.Window
        Me.txtBtr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBtr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBtr.Location = New System.Drawing.Point(737, 24)
        Me.txtBtr.MaxLength = 0
        Me.txtBtr.Name = "txtBtr"
        Me.txtBtr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBtr.Size = New System.Drawing.Size(50, 20)
        Me.txtBtr.TabIndex = 5
        '
        'lblFattCorr
        '
        Me.lblFattCorr.AutoSize = True
        Me.lblFattCorr.Location = New System.Drawing.Point(543, 26)
        Me.lblFattCorr.Name = "lblFattCorr"
        Me.lblFattCorr.Size = New System.Drawing.Size(187, 13)
        Me.lblFattCorr.TabIndex = 1
        Me.lblFattCorr.Text = "Fattore di correzione della temperatura"
        Me.lblFattCorr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAmbConf
        '
        Me.cboAmbConf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmbConf.FormattingEnabled = True
        Me.cboAmbConf.Items.AddRange(New Object() {"Sottotetto con tasso di ventilazione elevato senza rivestimento con feltro o assito", "Sottotetto con tetto non isolato", "Sottotetto con tetto isolato", "Ambiente con una parete esterna", "Ambiente senza serramenti esterni e con almeno due pareti esterne", "Ambiente con serramenti esterni e con almeno due pareti esterne (per esempio autorimes" &
        "se)", "Ambiente con tre pareti esterne (per esempio vani scala esterni)", "Piano interrato o seminterrato senza finestre e serramenti esterni", "Piano interrato o seminterrato con finestre e serramenti esterni", "Aree interne di circolazione (senza muri esterni e con ricambio d'aria minore di 0.5 " &
        "Vol/h", "Aree interne di ventilazione liberamente ventilate"})
        Me.cboAmbConf.Location = New System.Drawing.Point(17, 24)
        Me.cboAmbConf.Name = "cboAmbConf"
        Me.cboAmbConf.Size = New System.Drawing.Size(453, 21)
        Me.cboAmbConf.TabIndex = 0
        '
        'FrmFattTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1077, 690)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmFattTemp"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Verifica termoigrometrica superficiale"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.fraDatiNoti.ResumeLayout(False)
        Me.fraCostanti.ResumeLayout(False)
        Me.fraCostanti.PerformLayout()
        Me.fraConcVap.ResumeLayout(False)
        Me.fraConcVap.PerformLayout()
        Me.fraProdVap.ResumeLayout(False)
        Me.fraProdVap.PerformLayout()
        Me.fraRicAria.ResumeLayout(False)
        Me.pnlNcost.ResumeLayout(False)
        Me.pnlNcost.PerformLayout()
        Me.pnlNtemp.ResumeLayout(False)
        Me.pnlNtemp.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.PnlFrsi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdFattTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAmbConf.ResumeLayout(False)
        Me.grpAmbConf.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkBdefault As System.Windows.Forms.CheckBox
    Public WithEvents fraDatiNoti As System.Windows.Forms.GroupBox
    Public WithEvents btnStandard As System.Windows.Forms.Button
    Public WithEvents rbtDati2 As System.Windows.Forms.RadioButton
    Public WithEvents rbtDati1 As System.Windows.Forms.RadioButton
    Public WithEvents rbtDati0 As System.Windows.Forms.RadioButton
    Public WithEvents fraConcVap As System.Windows.Forms.GroupBox
    Public WithEvents rbtClasse1 As System.Windows.Forms.RadioButton
    Public WithEvents rbtClasse2 As System.Windows.Forms.RadioButton
    Public WithEvents rbtClasse3 As System.Windows.Forms.RadioButton
    Public WithEvents rbtClasse4 As System.Windows.Forms.RadioButton
    Public WithEvents rbtClasse5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblBreak As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblNVerif As System.Windows.Forms.Label
    Friend WithEvents LblVerif As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PnlFrsi As System.Windows.Forms.Panel
    Friend WithEvents LblFrsi1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblRis_0 As System.Windows.Forms.Label
    Public WithEvents _lblRis_1 As System.Windows.Forms.Label
    Public WithEvents _lblRis_2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMese100 As System.Windows.Forms.Label
    Friend WithEvents lblMese80 As System.Windows.Forms.Label
    Friend WithEvents lblRmin100 As System.Windows.Forms.Label
    Friend WithEvents lblRmin80 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdFattTemp As System.Windows.Forms.DataGridView
    Friend WithEvents tempEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressEst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pressSat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempSupMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpAmbConf As System.Windows.Forms.GroupBox
    Public WithEvents txtBtr As System.Windows.Forms.TextBox
    Friend WithEvents lblFattCorr As System.Windows.Forms.Label
    Friend WithEvents cboAmbConf As System.Windows.Forms.ComboBox
    Public WithEvents fraProdVap As System.Windows.Forms.GroupBox
    Public WithEvents txtProdVap As System.Windows.Forms.TextBox
    Public WithEvents txtVolume As System.Windows.Forms.TextBox
    Public WithEvents _lblTempInt_4 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_5 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_6 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_7 As System.Windows.Forms.Label
    Public WithEvents fraRicAria As System.Windows.Forms.GroupBox
    Public WithEvents rbtNcost As System.Windows.Forms.RadioButton
    Public WithEvents rbtNtemp As System.Windows.Forms.RadioButton
    Friend WithEvents pnlNcost As System.Windows.Forms.Panel
    Public WithEvents txtRicAria As System.Windows.Forms.TextBox
    Public WithEvents _lblRicAria_0 As System.Windows.Forms.Label
    Public WithEvents _lblRicAria_3 As System.Windows.Forms.Label
    Friend WithEvents pnlNtemp As System.Windows.Forms.Panel
    Public WithEvents txtRicAria0 As System.Windows.Forms.TextBox
    Public WithEvents txtRicAria1 As System.Windows.Forms.TextBox
    Public WithEvents _lblRicAria_5 As System.Windows.Forms.Label
    Public WithEvents _lblRicAria_1 As System.Windows.Forms.Label
    Public WithEvents _lblRicAria_4 As System.Windows.Forms.Label
    Public WithEvents _lblRicAria_2 As System.Windows.Forms.Label
    Public WithEvents fraCostanti As System.Windows.Forms.GroupBox
    Public WithEvents txtTempInt As System.Windows.Forms.TextBox
    Public WithEvents txtUmid As System.Windows.Forms.TextBox
    Public WithEvents _lblTempInt_0 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_1 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_2 As System.Windows.Forms.Label
    Public WithEvents _lblTempInt_3 As System.Windows.Forms.Label
    Friend WithEvents lblConfr1Rmin100 As System.Windows.Forms.Label
    Friend WithEvents lblConfr2Rmin100 As System.Windows.Forms.Label
    Friend WithEvents lblConfrRmin80 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblR As System.Windows.Forms.Label
End Class
