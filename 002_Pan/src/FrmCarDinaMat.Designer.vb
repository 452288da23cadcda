<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarDinaMat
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLambdaD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboMat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTprog = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnIns = New System.Windows.Forms.Button()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.lblLambdaP = New System.Windows.Forms.Label()
        Me.lblW50 = New System.Windows.Forms.Label()
        Me.lblUmis50 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblW80 = New System.Windows.Forms.Label()
        Me.lblUmis80 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblUmis100 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtW100 = New System.Windows.Forms.TextBox()
        Me.txtUrRif = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWrif = New System.Windows.Forms.TextBox()
        Me.lblUmisRif = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFw = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtUrProg = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GrpLambdaProg = New System.Windows.Forms.GroupBox()
        Me.RbtDatiCalc = New System.Windows.Forms.RadioButton()
        Me.RbtDatMis = New System.Windows.Forms.RadioButton()
        Me.GrpBdina = New System.Windows.Forms.GroupBox()
        Me.PnlCalc = New System.Windows.Forms.Panel()
        Me.chartW = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartUR = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PnlMis = New System.Windows.Forms.Panel()
        Me.RbtTipoDato10 = New System.Windows.Forms.RadioButton()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.RbtTipoDato6 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoDato5 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoDato4 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoDato3 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoDato2 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoDato1 = New System.Windows.Forms.RadioButton()
        Me.ChrMis = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GrdDati = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GrpLambdaProg.SuspendLayout()
        Me.GrpBdina.SuspendLayout()
        Me.PnlCalc.SuspendLayout()
        CType(Me.chartW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartUR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMis.SuspendLayout()
        CType(Me.ChrMis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(562, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "W/mK"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLambdaD
        '
        Me.txtLambdaD.Location = New System.Drawing.Point(506, 27)
        Me.txtLambdaD.Name = "txtLambdaD"
        Me.txtLambdaD.Size = New System.Drawing.Size(50, 20)
        Me.txtLambdaD.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(439, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "λ dichiarato"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboMat
        '
        Me.cboMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMat.FormattingEnabled = True
        Me.cboMat.Items.AddRange(New Object() {"Lana minerale - feltri e materiale sfuso", "Lana minerale - pannelli", "Lana minerale - pannelli rigidi", "Polistirene espanso - spessore < 20mm", "Polistirene espanso - spessore 20-40mm", "Polistirene espanso - spessore 40-100mm", "Polistirene espanso - spessore >100mm", "Polistirene estruso senza pelle", "Polistirene estruso con pelle", "Polistirene estruso con copertura impermeabile", "Schiuma di poliuretano senza rivestimento", "Schiuma di poliuretano con rivestimento impermeabile", "Schiuma fenolica a cellule chiuse (>90%)", "Schiuma fenolica a cellule aperte", "Vetro cellulare", "Pannelli rigidi di perlite, fibre e leganti", "Pannelli di lana di legno", "Sughero espanso", "Fibra di cellulosa sfusa - densità < 40 kg/m³", "Fibra di cellulosa sfusa - densità > 40 kg/m³", "Calcestruzzo alleggerito", "Calcestruzzo, argilla, malta", "Calcio silicato", "Perlite espansa sfusa", "Argilla espansa sfusa", "Vermiculite sfusa"})
        Me.cboMat.Location = New System.Drawing.Point(11, 31)
        Me.cboMat.Name = "cboMat"
        Me.cboMat.Size = New System.Drawing.Size(275, 21)
        Me.cboMat.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Tipo di materiale"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(770, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "W/mK"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(643, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "λ di progetto"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(147, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "°C"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTprog
        '
        Me.txtTprog.Location = New System.Drawing.Point(93, 27)
        Me.txtTprog.Name = "txtTprog"
        Me.txtTprog.Size = New System.Drawing.Size(50, 20)
        Me.txtTprog.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 26)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Temperatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di progetto"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(209, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "1/K"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFt
        '
        Me.txtFt.Location = New System.Drawing.Point(153, 47)
        Me.txtFt.Name = "txtFt"
        Me.txtFt.Size = New System.Drawing.Size(50, 20)
        Me.txtFt.TabIndex = 31
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 26)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Coefficiente di conversione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per temperatura"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnIns
        '
        Me.btnIns.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIns.Location = New System.Drawing.Point(906, 573)
        Me.btnIns.Name = "btnIns"
        Me.btnIns.Size = New System.Drawing.Size(80, 40)
        Me.btnIns.TabIndex = 33
        Me.btnIns.Text = "OK"
        Me.btnIns.UseVisualStyleBackColor = True
        '
        'btnAnn
        '
        Me.btnAnn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnn.Location = New System.Drawing.Point(992, 573)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 34
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'lblLambdaP
        '
        Me.lblLambdaP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLambdaP.Location = New System.Drawing.Point(714, 27)
        Me.lblLambdaP.Name = "lblLambdaP"
        Me.lblLambdaP.Size = New System.Drawing.Size(50, 20)
        Me.lblLambdaP.TabIndex = 35
        Me.lblLambdaP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW50
        '
        Me.lblW50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblW50.Location = New System.Drawing.Point(125, 29)
        Me.lblW50.Name = "lblW50"
        Me.lblW50.Size = New System.Drawing.Size(50, 20)
        Me.lblW50.TabIndex = 38
        Me.lblW50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUmis50
        '
        Me.lblUmis50.AutoSize = True
        Me.lblUmis50.Location = New System.Drawing.Point(181, 33)
        Me.lblUmis50.Name = "lblUmis50"
        Me.lblUmis50.Size = New System.Drawing.Size(36, 13)
        Me.lblUmis50.TabIndex = 37
        Me.lblUmis50.Text = "kg/kg"
        Me.lblUmis50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 26)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Contenuto d'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al 50% UR"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblW80
        '
        Me.lblW80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblW80.Location = New System.Drawing.Point(125, 72)
        Me.lblW80.Name = "lblW80"
        Me.lblW80.Size = New System.Drawing.Size(50, 20)
        Me.lblW80.TabIndex = 41
        Me.lblW80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUmis80
        '
        Me.lblUmis80.AutoSize = True
        Me.lblUmis80.Location = New System.Drawing.Point(181, 76)
        Me.lblUmis80.Name = "lblUmis80"
        Me.lblUmis80.Size = New System.Drawing.Size(36, 13)
        Me.lblUmis80.TabIndex = 40
        Me.lblUmis80.Text = "kg/kg"
        Me.lblUmis80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 26)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Contenuto d'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all' 80% UR"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUmis100
        '
        Me.lblUmis100.AutoSize = True
        Me.lblUmis100.Location = New System.Drawing.Point(739, 33)
        Me.lblUmis100.Name = "lblUmis100"
        Me.lblUmis100.Size = New System.Drawing.Size(36, 13)
        Me.lblUmis100.TabIndex = 44
        Me.lblUmis100.Text = "kg/kg"
        Me.lblUmis100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(537, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(140, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Contenuto d'acqua massimo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtW100
        '
        Me.txtW100.Location = New System.Drawing.Point(683, 29)
        Me.txtW100.Name = "txtW100"
        Me.txtW100.Size = New System.Drawing.Size(50, 20)
        Me.txtW100.TabIndex = 45
        '
        'txtUrRif
        '
        Me.txtUrRif.Location = New System.Drawing.Point(418, 72)
        Me.txtUrRif.Name = "txtUrRif"
        Me.txtUrRif.Size = New System.Drawing.Size(50, 20)
        Me.txtUrRif.TabIndex = 48
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(474, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(253, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(159, 26)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Umidità relativa di riferimento per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il calcolo del contenuto d'acqua"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWrif
        '
        Me.txtWrif.Location = New System.Drawing.Point(418, 29)
        Me.txtWrif.Name = "txtWrif"
        Me.txtWrif.Size = New System.Drawing.Size(50, 20)
        Me.txtWrif.TabIndex = 51
        '
        'lblUmisRif
        '
        Me.lblUmisRif.AutoSize = True
        Me.lblUmisRif.Location = New System.Drawing.Point(474, 33)
        Me.lblUmisRif.Name = "lblUmisRif"
        Me.lblUmisRif.Size = New System.Drawing.Size(36, 13)
        Me.lblUmisRif.TabIndex = 50
        Me.lblUmisRif.Text = "kg/kg"
        Me.lblUmisRif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(237, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(175, 26)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "Contenuto d'acqua di riferimento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per il calcolo del contenuto d'acqu" & _
    "a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFw
        '
        Me.txtFw.Location = New System.Drawing.Point(683, 72)
        Me.txtFw.Name = "txtFw"
        Me.txtFw.Size = New System.Drawing.Size(50, 20)
        Me.txtFw.TabIndex = 55
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(542, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(135, 26)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Coefficiente di conversione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per umidità"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFt)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 114)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temperatura"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtFw)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtWrif)
        Me.GroupBox2.Controls.Add(Me.lblUmisRif)
        Me.GroupBox2.Controls.Add(Me.txtUrRif)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtW100)
        Me.GroupBox2.Controls.Add(Me.lblUmis100)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblW80)
        Me.GroupBox2.Controls.Add(Me.lblUmis80)
        Me.GroupBox2.Controls.Add(Me.lblW50)
        Me.GroupBox2.Controls.Add(Me.lblUmis50)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(271, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(796, 114)
        Me.GroupBox2.TabIndex = 57
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Umidità"
        '
        'txtUrProg
        '
        Me.txtUrProg.Location = New System.Drawing.Point(298, 27)
        Me.txtUrProg.Name = "txtUrProg"
        Me.txtUrProg.Size = New System.Drawing.Size(50, 20)
        Me.txtUrProg.TabIndex = 58
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(354, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "%"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(213, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 26)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Umidità relativa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di progetto"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpLambdaProg
        '
        Me.GrpLambdaProg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpLambdaProg.Controls.Add(Me.txtTprog)
        Me.GrpLambdaProg.Controls.Add(Me.lblLambdaP)
        Me.GrpLambdaProg.Controls.Add(Me.Label19)
        Me.GrpLambdaProg.Controls.Add(Me.Label10)
        Me.GrpLambdaProg.Controls.Add(Me.Label4)
        Me.GrpLambdaProg.Controls.Add(Me.Label11)
        Me.GrpLambdaProg.Controls.Add(Me.Label8)
        Me.GrpLambdaProg.Controls.Add(Me.Label5)
        Me.GrpLambdaProg.Controls.Add(Me.Label20)
        Me.GrpLambdaProg.Controls.Add(Me.Label7)
        Me.GrpLambdaProg.Controls.Add(Me.txtLambdaD)
        Me.GrpLambdaProg.Controls.Add(Me.txtUrProg)
        Me.GrpLambdaProg.Location = New System.Drawing.Point(251, 12)
        Me.GrpLambdaProg.Name = "GrpLambdaProg"
        Me.GrpLambdaProg.Size = New System.Drawing.Size(821, 64)
        Me.GrpLambdaProg.TabIndex = 64
        Me.GrpLambdaProg.TabStop = False
        Me.GrpLambdaProg.Text = "Lambda di progetto"
        '
        'RbtDatiCalc
        '
        Me.RbtDatiCalc.AutoSize = True
        Me.RbtDatiCalc.Location = New System.Drawing.Point(12, 19)
        Me.RbtDatiCalc.Name = "RbtDatiCalc"
        Me.RbtDatiCalc.Size = New System.Drawing.Size(194, 17)
        Me.RbtDatiCalc.TabIndex = 65
        Me.RbtDatiCalc.TabStop = True
        Me.RbtDatiCalc.Tag = "1"
        Me.RbtDatiCalc.Text = "Calcoli secondo UNI EN ISO 10456"
        Me.RbtDatiCalc.UseVisualStyleBackColor = True
        '
        'RbtDatMis
        '
        Me.RbtDatMis.AutoSize = True
        Me.RbtDatMis.Location = New System.Drawing.Point(12, 40)
        Me.RbtDatMis.Name = "RbtDatMis"
        Me.RbtDatMis.Size = New System.Drawing.Size(119, 17)
        Me.RbtDatMis.TabIndex = 66
        Me.RbtDatMis.TabStop = True
        Me.RbtDatMis.Tag = "2"
        Me.RbtDatMis.Text = "Misure di laboratorio"
        Me.RbtDatMis.UseVisualStyleBackColor = True
        '
        'GrpBdina
        '
        Me.GrpBdina.Controls.Add(Me.RbtDatMis)
        Me.GrpBdina.Controls.Add(Me.RbtDatiCalc)
        Me.GrpBdina.Location = New System.Drawing.Point(16, 12)
        Me.GrpBdina.Name = "GrpBdina"
        Me.GrpBdina.Size = New System.Drawing.Size(220, 64)
        Me.GrpBdina.TabIndex = 67
        Me.GrpBdina.TabStop = False
        Me.GrpBdina.Tag = ""
        '
        'PnlCalc
        '
        Me.PnlCalc.Controls.Add(Me.chartW)
        Me.PnlCalc.Controls.Add(Me.chartUR)
        Me.PnlCalc.Controls.Add(Me.GroupBox2)
        Me.PnlCalc.Controls.Add(Me.Label2)
        Me.PnlCalc.Controls.Add(Me.cboMat)
        Me.PnlCalc.Controls.Add(Me.GroupBox1)
        Me.PnlCalc.Controls.Add(Me.chartT)
        Me.PnlCalc.Location = New System.Drawing.Point(5, 84)
        Me.PnlCalc.Name = "PnlCalc"
        Me.PnlCalc.Size = New System.Drawing.Size(1067, 483)
        Me.PnlCalc.TabIndex = 68
        Me.PnlCalc.Visible = False
        '
        'chartW
        '
        Me.chartW.Location = New System.Drawing.Point(723, 208)
        Me.chartW.Name = "chartW"
        Me.chartW.Size = New System.Drawing.Size(342, 264)
        Me.chartW.TabIndex = 66
        '
        'chartUR
        '
        Me.chartUR.Location = New System.Drawing.Point(363, 208)
        Me.chartUR.Name = "chartUR"
        Me.chartUR.Size = New System.Drawing.Size(342, 264)
        Me.chartUR.TabIndex = 65
        '
        'chartT
        '
        Me.chartT.Location = New System.Drawing.Point(3, 208)
        Me.chartT.Name = "chartT"
        Me.chartT.Size = New System.Drawing.Size(342, 264)
        Me.chartT.TabIndex = 64
        '
        'PnlMis
        '
        Me.PnlMis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato10)
        Me.PnlMis.Controls.Add(Me.BtnAdd)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato6)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato5)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato4)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato3)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato2)
        Me.PnlMis.Controls.Add(Me.RbtTipoDato1)
        Me.PnlMis.Controls.Add(Me.ChrMis)
        Me.PnlMis.Controls.Add(Me.GrdDati)
        Me.PnlMis.Location = New System.Drawing.Point(5, 84)
        Me.PnlMis.Name = "PnlMis"
        Me.PnlMis.Size = New System.Drawing.Size(1067, 483)
        Me.PnlMis.TabIndex = 69
        Me.PnlMis.Visible = False
        '
        'RbtTipoDato10
        '
        Me.RbtTipoDato10.AutoSize = True
        Me.RbtTipoDato10.Location = New System.Drawing.Point(23, 218)
        Me.RbtTipoDato10.Name = "RbtTipoDato10"
        Me.RbtTipoDato10.Size = New System.Drawing.Size(172, 17)
        Me.RbtTipoDato10.TabIndex = 10
        Me.RbtTipoDato10.TabStop = True
        Me.RbtTipoDato10.Tag = "10"
        Me.RbtTipoDato10.Text = "Spessore equivalente d'aria [m]"
        Me.RbtTipoDato10.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(321, 16)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(58, 33)
        Me.BtnAdd.TabIndex = 9
        Me.BtnAdd.Text = "+"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'RbtTipoDato6
        '
        Me.RbtTipoDato6.AutoSize = True
        Me.RbtTipoDato6.Location = New System.Drawing.Point(23, 156)
        Me.RbtTipoDato6.Name = "RbtTipoDato6"
        Me.RbtTipoDato6.Size = New System.Drawing.Size(287, 17)
        Me.RbtTipoDato6.TabIndex = 8
        Me.RbtTipoDato6.TabStop = True
        Me.RbtTipoDato6.Tag = "6"
        Me.RbtTipoDato6.Text = "Conduttività, in funzione del contenuto d'acqua [W/mK]"
        Me.RbtTipoDato6.UseVisualStyleBackColor = True
        '
        'RbtTipoDato5
        '
        Me.RbtTipoDato5.AutoSize = True
        Me.RbtTipoDato5.Location = New System.Drawing.Point(23, 125)
        Me.RbtTipoDato5.Name = "RbtTipoDato5"
        Me.RbtTipoDato5.Size = New System.Drawing.Size(262, 17)
        Me.RbtTipoDato5.TabIndex = 7
        Me.RbtTipoDato5.TabStop = True
        Me.RbtTipoDato5.Tag = "5"
        Me.RbtTipoDato5.Text = "Conduttività, in funzione della temperatura [W/mK]"
        Me.RbtTipoDato5.UseVisualStyleBackColor = True
        '
        'RbtTipoDato4
        '
        Me.RbtTipoDato4.AutoSize = True
        Me.RbtTipoDato4.Location = New System.Drawing.Point(23, 187)
        Me.RbtTipoDato4.Name = "RbtTipoDato4"
        Me.RbtTipoDato4.Size = New System.Drawing.Size(178, 17)
        Me.RbtTipoDato4.TabIndex = 6
        Me.RbtTipoDato4.TabStop = True
        Me.RbtTipoDato4.Tag = "4"
        Me.RbtTipoDato4.Text = "Fattore di resistenza al vapore [-]"
        Me.RbtTipoDato4.UseVisualStyleBackColor = True
        '
        'RbtTipoDato3
        '
        Me.RbtTipoDato3.AutoSize = True
        Me.RbtTipoDato3.Location = New System.Drawing.Point(23, 94)
        Me.RbtTipoDato3.Name = "RbtTipoDato3"
        Me.RbtTipoDato3.Size = New System.Drawing.Size(272, 17)
        Me.RbtTipoDato3.TabIndex = 5
        Me.RbtTipoDato3.TabStop = True
        Me.RbtTipoDato3.Tag = "3"
        Me.RbtTipoDato3.Text = "Coefficiente di trasporto liquido, redistribuzione [m²/s]"
        Me.RbtTipoDato3.UseVisualStyleBackColor = True
        '
        'RbtTipoDato2
        '
        Me.RbtTipoDato2.AutoSize = True
        Me.RbtTipoDato2.Location = New System.Drawing.Point(23, 63)
        Me.RbtTipoDato2.Name = "RbtTipoDato2"
        Me.RbtTipoDato2.Size = New System.Drawing.Size(267, 17)
        Me.RbtTipoDato2.TabIndex = 4
        Me.RbtTipoDato2.TabStop = True
        Me.RbtTipoDato2.Tag = "2"
        Me.RbtTipoDato2.Text = "Coefficiente di trasporto liquido, assorbimento [m²/s]"
        Me.RbtTipoDato2.UseVisualStyleBackColor = True
        '
        'RbtTipoDato1
        '
        Me.RbtTipoDato1.AutoSize = True
        Me.RbtTipoDato1.Location = New System.Drawing.Point(23, 32)
        Me.RbtTipoDato1.Name = "RbtTipoDato1"
        Me.RbtTipoDato1.Size = New System.Drawing.Size(152, 17)
        Me.RbtTipoDato1.TabIndex = 3
        Me.RbtTipoDato1.TabStop = True
        Me.RbtTipoDato1.Tag = "1"
        Me.RbtTipoDato1.Text = "Contenuto d'acqua [kg/m³]"
        Me.RbtTipoDato1.UseVisualStyleBackColor = True
        '
        'ChrMis
        '
        Me.ChrMis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.AxisX.Interval = 2.0R
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.Maximum = 10.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.Name = "ChartArea1"
        Me.ChrMis.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.ChrMis.Legends.Add(Legend1)
        Me.ChrMis.Location = New System.Drawing.Point(629, 15)
        Me.ChrMis.Name = "ChrMis"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Black
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.ChrMis.Series.Add(Series1)
        Me.ChrMis.Size = New System.Drawing.Size(435, 465)
        Me.ChrMis.TabIndex = 2
        Me.ChrMis.Text = "Chart1"
        '
        'GrdDati
        '
        Me.GrdDati.AllowUserToAddRows = False
        Me.GrdDati.AllowUserToDeleteRows = False
        Me.GrdDati.AllowUserToOrderColumns = True
        Me.GrdDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdDati.ColumnHeadersHeight = 35
        Me.GrdDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.GrdDati.Location = New System.Drawing.Point(320, 15)
        Me.GrdDati.Name = "GrdDati"
        Me.GrdDati.RowHeadersWidth = 60
        Me.GrdDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdDati.Size = New System.Drawing.Size(300, 465)
        Me.GrdDati.TabIndex = 1
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'FrmCarDinaMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1084, 625)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpBdina)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnIns)
        Me.Controls.Add(Me.GrpLambdaProg)
        Me.Controls.Add(Me.PnlMis)
        Me.Controls.Add(Me.PnlCalc)
        Me.Icon = My.Resources.Resources.pan
        Me.Name = "FrmCarDinaMat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Funzioni igrotermiche"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrpLambdaProg.ResumeLayout(False)
        Me.GrpLambdaProg.PerformLayout()
        Me.GrpBdina.ResumeLayout(False)
        Me.GrpBdina.PerformLayout()
        Me.PnlCalc.ResumeLayout(False)
        Me.PnlCalc.PerformLayout()
        CType(Me.chartW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartUR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMis.ResumeLayout(False)
        Me.PnlMis.PerformLayout()
        CType(Me.ChrMis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLambdaD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboMat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTprog As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFt As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnIns As System.Windows.Forms.Button
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents lblLambdaP As System.Windows.Forms.Label
    Friend WithEvents lblW50 As System.Windows.Forms.Label
    Friend WithEvents lblUmis50 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblW80 As System.Windows.Forms.Label
    Friend WithEvents lblUmis80 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblUmis100 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtW100 As System.Windows.Forms.TextBox
    Friend WithEvents txtUrRif As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWrif As System.Windows.Forms.TextBox
    Friend WithEvents lblUmisRif As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFw As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUrProg As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GrpLambdaProg As System.Windows.Forms.GroupBox
    Friend WithEvents RbtDatiCalc As System.Windows.Forms.RadioButton
    Friend WithEvents RbtDatMis As System.Windows.Forms.RadioButton
    Friend WithEvents GrpBdina As System.Windows.Forms.GroupBox
    Friend WithEvents PnlCalc As System.Windows.Forms.Panel
    Friend WithEvents PnlMis As System.Windows.Forms.Panel
    Friend WithEvents ChrMis As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GrdDati As System.Windows.Forms.DataGridView
    Friend WithEvents RbtTipoDato1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTipoDato6 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTipoDato5 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTipoDato4 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTipoDato3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTipoDato2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents RbtTipoDato10 As System.Windows.Forms.RadioButton
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents chartT As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chartUR As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chartW As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
