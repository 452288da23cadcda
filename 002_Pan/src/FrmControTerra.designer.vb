<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmControTerra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmControTerra))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblUterra = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTrasmTerra = New System.Windows.Forms.Label()
        Me.pnlLambda = New System.Windows.Forms.GroupBox()
        Me.cboTerra = New System.Windows.Forms.ComboBox()
        Me.txtLambdaTerra = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblDt = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.imgTerra = New System.Windows.Forms.PictureBox()
        Me.pnlMuro = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtUpav = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpAer = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblHv = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtEps = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtV = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GrpFw = New System.Windows.Forms.GroupBox()
        Me.txtFw = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.rbtSchermEsp = New System.Windows.Forms.RadioButton()
        Me.rbtSchermMed = New System.Windows.Forms.RadioButton()
        Me.rbtSchermPro = New System.Windows.Forms.RadioButton()
        Me.pnlPav = New System.Windows.Forms.Panel()
        Me.BtnInfoC = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.txtZpav = New System.Windows.Forms.TextBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.txtP = New System.Windows.Forms.TextBox()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.pnlLambda.SuspendLayout()
        CType(Me.imgTerra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMuro.SuspendLayout()
        Me.grpAer.SuspendLayout()
        Me.GrpFw.SuspendLayout()
        Me.pnlPav.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAnnulla)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.lblUterra)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblTrasmTerra)
        Me.Panel1.Controls.Add(Me.pnlLambda)
        Me.Panel1.Controls.Add(Me.lblDt)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.imgTerra)
        Me.Panel1.Controls.Add(Me.grpAer)
        Me.Panel1.Controls.Add(Me.pnlMuro)
        Me.Panel1.Controls.Add(Me.pnlPav)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(843, 354)
        Me.Panel1.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Location = New System.Drawing.Point(753, 304)
        Me.btnAnnulla.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 58
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(551, 129)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(181, 13)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "Spessore equivalente di terreno"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(671, 304)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 51
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblUterra
        '
        Me.lblUterra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUterra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUterra.Location = New System.Drawing.Point(736, 162)
        Me.lblUterra.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblUterra.Name = "lblUterra"
        Me.lblUterra.Size = New System.Drawing.Size(49, 20)
        Me.lblUterra.TabIndex = 50
        Me.lblUterra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(789, 166)
        Me.Label7.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "W/m²K"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTrasmTerra
        '
        Me.lblTrasmTerra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTrasmTerra.Location = New System.Drawing.Point(551, 166)
        Me.lblTrasmTerra.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblTrasmTerra.Name = "lblTrasmTerra"
        Me.lblTrasmTerra.Size = New System.Drawing.Size(181, 13)
        Me.lblTrasmTerra.TabIndex = 48
        Me.lblTrasmTerra.Text = "Trasmittanza sistema solaio-terreno"
        Me.lblTrasmTerra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLambda
        '
        Me.pnlLambda.Controls.Add(Me.cboTerra)
        Me.pnlLambda.Controls.Add(Me.txtLambdaTerra)
        Me.pnlLambda.Controls.Add(Me.Label29)
        Me.pnlLambda.Controls.Add(Me.Label34)
        Me.pnlLambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLambda.ForeColor = System.Drawing.Color.Black
        Me.pnlLambda.Location = New System.Drawing.Point(13, 196)
        Me.pnlLambda.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlLambda.Name = "pnlLambda"
        Me.pnlLambda.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlLambda.Size = New System.Drawing.Size(191, 148)
        Me.pnlLambda.TabIndex = 46
        Me.pnlLambda.TabStop = False
        Me.pnlLambda.Text = "Tipo di terreno"
        '
        'cboTerra
        '
        Me.cboTerra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTerra.FormattingEnabled = True
        Me.cboTerra.Items.AddRange(New Object() {"Argilla", "Sabbia o ghiaia", "Roccia omogenea"})
        Me.cboTerra.Location = New System.Drawing.Point(12, 30)
        Me.cboTerra.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTerra.Name = "cboTerra"
        Me.cboTerra.Size = New System.Drawing.Size(128, 21)
        Me.cboTerra.TabIndex = 2
        '
        'txtLambdaTerra
        '
        Me.txtLambdaTerra.Location = New System.Drawing.Point(89, 76)
        Me.txtLambdaTerra.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLambdaTerra.Name = "txtLambdaTerra"
        Me.txtLambdaTerra.Size = New System.Drawing.Size(49, 20)
        Me.txtLambdaTerra.TabIndex = 30
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(142, 79)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "W/mK"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(11, 73)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(74, 26)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "Conduttività termica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del terreno"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDt
        '
        Me.lblDt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDt.Location = New System.Drawing.Point(736, 125)
        Me.lblDt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDt.Name = "lblDt"
        Me.lblDt.Size = New System.Drawing.Size(49, 20)
        Me.lblDt.TabIndex = 56
        Me.lblDt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(789, 129)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "m"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgTerra
        '
        Me.imgTerra.Image = My.Resources.Resources.controterra
        Me.imgTerra.Location = New System.Drawing.Point(28, 18)
        Me.imgTerra.Margin = New System.Windows.Forms.Padding(2)
        Me.imgTerra.Name = "imgTerra"
        Me.imgTerra.Size = New System.Drawing.Size(155, 157)
        Me.imgTerra.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTerra.TabIndex = 57
        Me.imgTerra.TabStop = False
        '
        'pnlMuro
        '
        Me.pnlMuro.Controls.Add(Me.Label18)
        Me.pnlMuro.Controls.Add(Me.txtUpav)
        Me.pnlMuro.Controls.Add(Me.Label6)
        Me.pnlMuro.Controls.Add(Me.Label13)
        Me.pnlMuro.Controls.Add(Me.txtZ)
        Me.pnlMuro.Controls.Add(Me.Label1)
        Me.pnlMuro.Controls.Add(Me.Label2)
        Me.pnlMuro.Location = New System.Drawing.Point(215, 18)
        Me.pnlMuro.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlMuro.Name = "pnlMuro"
        Me.pnlMuro.Size = New System.Drawing.Size(322, 92)
        Me.pnlMuro.TabIndex = 52
        Me.pnlMuro.Visible = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(251, 20)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "m"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUpav
        '
        Me.txtUpav.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtUpav.Location = New System.Drawing.Point(198, 47)
        Me.txtUpav.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUpav.Name = "txtUpav"
        Me.txtUpav.Size = New System.Drawing.Size(49, 20)
        Me.txtUpav.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 51)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "W/m²K"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 51)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(190, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Trasmittanza del pavimento controterra"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZ
        '
        Me.txtZ.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtZ.Location = New System.Drawing.Point(198, 18)
        Me.txtZ.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZ.Name = "txtZ"
        Me.txtZ.Size = New System.Drawing.Size(49, 20)
        Me.txtZ.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(234, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "m"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "z - Altezza della parete interrata"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpAer
        '
        Me.grpAer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAer.Controls.Add(Me.Label45)
        Me.grpAer.Controls.Add(Me.lblHv)
        Me.grpAer.Controls.Add(Me.Label47)
        Me.grpAer.Controls.Add(Me.Label40)
        Me.grpAer.Controls.Add(Me.txtEps)
        Me.grpAer.Controls.Add(Me.Label42)
        Me.grpAer.Controls.Add(Me.txtV)
        Me.grpAer.Controls.Add(Me.Label43)
        Me.grpAer.Controls.Add(Me.Label44)
        Me.grpAer.Controls.Add(Me.GrpFw)
        Me.grpAer.ForeColor = System.Drawing.Color.Black
        Me.grpAer.Location = New System.Drawing.Point(215, 127)
        Me.grpAer.Margin = New System.Windows.Forms.Padding(1)
        Me.grpAer.Name = "grpAer"
        Me.grpAer.Padding = New System.Windows.Forms.Padding(1)
        Me.grpAer.Size = New System.Drawing.Size(328, 217)
        Me.grpAer.TabIndex = 53
        Me.grpAer.TabStop = False
        Me.grpAer.Text = "Aerazione"
        Me.grpAer.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(251, 188)
        Me.Label45.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 13)
        Me.Label45.TabIndex = 40
        Me.Label45.Text = "W/K"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHv
        '
        Me.lblHv.BackColor = System.Drawing.SystemColors.Control
        Me.lblHv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHv.Location = New System.Drawing.Point(198, 184)
        Me.lblHv.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblHv.Name = "lblHv"
        Me.lblHv.Size = New System.Drawing.Size(49, 20)
        Me.lblHv.TabIndex = 39
        Me.lblHv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(13, 188)
        Me.Label47.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(181, 13)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Dispersioni per ventilazione"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(13, 42)
        Me.Label40.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(181, 13)
        Me.Label40.TabIndex = 37
        Me.Label40.Text = "Area delle aperture per ventilazione"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEps
        '
        Me.txtEps.Location = New System.Drawing.Point(198, 38)
        Me.txtEps.Margin = New System.Windows.Forms.Padding(1)
        Me.txtEps.Name = "txtEps"
        Me.txtEps.Size = New System.Drawing.Size(49, 20)
        Me.txtEps.TabIndex = 36
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(251, 42)
        Me.Label42.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(31, 13)
        Me.Label42.TabIndex = 35
        Me.Label42.Text = "m²/m"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtV
        '
        Me.txtV.Location = New System.Drawing.Point(198, 13)
        Me.txtV.Margin = New System.Windows.Forms.Padding(1)
        Me.txtV.Name = "txtV"
        Me.txtV.Size = New System.Drawing.Size(49, 20)
        Me.txtV.TabIndex = 34
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(251, 16)
        Me.Label43.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(25, 13)
        Me.Label43.TabIndex = 33
        Me.Label43.Text = "m/s"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(13, 17)
        Me.Label44.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(181, 13)
        Me.Label44.TabIndex = 32
        Me.Label44.Text = "Velocità del vento"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpFw
        '
        Me.GrpFw.Controls.Add(Me.txtFw)
        Me.GrpFw.Controls.Add(Me.Label46)
        Me.GrpFw.Controls.Add(Me.rbtSchermEsp)
        Me.GrpFw.Controls.Add(Me.rbtSchermMed)
        Me.GrpFw.Controls.Add(Me.rbtSchermPro)
        Me.GrpFw.ForeColor = System.Drawing.Color.Black
        Me.GrpFw.Location = New System.Drawing.Point(17, 73)
        Me.GrpFw.Margin = New System.Windows.Forms.Padding(1)
        Me.GrpFw.Name = "GrpFw"
        Me.GrpFw.Padding = New System.Windows.Forms.Padding(1)
        Me.GrpFw.Size = New System.Drawing.Size(242, 94)
        Me.GrpFw.TabIndex = 41
        Me.GrpFw.TabStop = False
        Me.GrpFw.Text = "Fattore di schermatura del vento"
        '
        'txtFw
        '
        Me.txtFw.Location = New System.Drawing.Point(181, 40)
        Me.txtFw.Margin = New System.Windows.Forms.Padding(1)
        Me.txtFw.Name = "txtFw"
        Me.txtFw.Size = New System.Drawing.Size(49, 20)
        Me.txtFw.TabIndex = 35
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(159, 44)
        Me.Label46.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(18, 13)
        Me.Label46.TabIndex = 34
        Me.Label46.Text = "fw"
        '
        'rbtSchermEsp
        '
        Me.rbtSchermEsp.AutoSize = True
        Me.rbtSchermEsp.Location = New System.Drawing.Point(15, 62)
        Me.rbtSchermEsp.Margin = New System.Windows.Forms.Padding(1)
        Me.rbtSchermEsp.Name = "rbtSchermEsp"
        Me.rbtSchermEsp.Size = New System.Drawing.Size(63, 17)
        Me.rbtSchermEsp.TabIndex = 2
        Me.rbtSchermEsp.Tag = ""
        Me.rbtSchermEsp.Text = "Esposto"
        Me.rbtSchermEsp.UseVisualStyleBackColor = True
        '
        'rbtSchermMed
        '
        Me.rbtSchermMed.AutoSize = True
        Me.rbtSchermMed.Location = New System.Drawing.Point(15, 41)
        Me.rbtSchermMed.Margin = New System.Windows.Forms.Padding(1)
        Me.rbtSchermMed.Name = "rbtSchermMed"
        Me.rbtSchermMed.Size = New System.Drawing.Size(54, 17)
        Me.rbtSchermMed.TabIndex = 1
        Me.rbtSchermMed.Tag = ""
        Me.rbtSchermMed.Text = "Medio"
        Me.rbtSchermMed.UseVisualStyleBackColor = True
        '
        'rbtSchermPro
        '
        Me.rbtSchermPro.AutoSize = True
        Me.rbtSchermPro.Location = New System.Drawing.Point(15, 20)
        Me.rbtSchermPro.Margin = New System.Windows.Forms.Padding(1)
        Me.rbtSchermPro.Name = "rbtSchermPro"
        Me.rbtSchermPro.Size = New System.Drawing.Size(62, 17)
        Me.rbtSchermPro.TabIndex = 0
        Me.rbtSchermPro.Tag = ""
        Me.rbtSchermPro.Text = "Protetto"
        Me.rbtSchermPro.UseVisualStyleBackColor = True
        '
        'pnlPav
        '
        Me.pnlPav.Controls.Add(Me.BtnInfoC)
        Me.pnlPav.Controls.Add(Me.Label14)
        Me.pnlPav.Controls.Add(Me.Label15)
        Me.pnlPav.Controls.Add(Me.Label16)
        Me.pnlPav.Controls.Add(Me.Label17)
        Me.pnlPav.Controls.Add(Me.Label4)
        Me.pnlPav.Controls.Add(Me.Label5)
        Me.pnlPav.Controls.Add(Me.Label9)
        Me.pnlPav.Controls.Add(Me.Label10)
        Me.pnlPav.Controls.Add(Me.Label3)
        Me.pnlPav.Controls.Add(Me.Label8)
        Me.pnlPav.Controls.Add(Me.txtW)
        Me.pnlPav.Controls.Add(Me.txtZpav)
        Me.pnlPav.Controls.Add(Me.lblB)
        Me.pnlPav.Controls.Add(Me.txtP)
        Me.pnlPav.Controls.Add(Me.txtArea)
        Me.pnlPav.Location = New System.Drawing.Point(215, 18)
        Me.pnlPav.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlPav.Name = "pnlPav"
        Me.pnlPav.Size = New System.Drawing.Size(597, 92)
        Me.pnlPav.TabIndex = 47
        Me.pnlPav.Visible = False
        '
        'BtnInfoC
        '
        Me.BtnInfoC.BackColor = System.Drawing.Color.White
        Me.BtnInfoC.BackgroundImage = Global.Pan.My.Resources.Resources.info
        Me.BtnInfoC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfoC.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfoC.FlatAppearance.BorderSize = 0
        Me.BtnInfoC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoC.Location = New System.Drawing.Point(279, 29)
        Me.BtnInfoC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtnInfoC.Name = "BtnInfoC"
        Me.BtnInfoC.Size = New System.Drawing.Size(34, 34)
        Me.BtnInfoC.TabIndex = 53
        Me.BtnInfoC.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(574, 50)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "m"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(336, 50)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(181, 13)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "w - Spessore della parete"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(574, 22)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "m"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(336, 22)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(181, 13)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "z - Altezza della parete interrata"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(251, 67)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "m"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(181, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Dimensione caratteristica B"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(251, 38)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "m"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 38)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(181, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Perimetro del pavimento"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(251, 7)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "m²"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 7)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Area del pavimento"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtW
        '
        Me.txtW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtW.Location = New System.Drawing.Point(521, 47)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(49, 20)
        Me.txtW.TabIndex = 45
        '
        'txtZpav
        '
        Me.txtZpav.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZpav.Location = New System.Drawing.Point(521, 19)
        Me.txtZpav.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZpav.Name = "txtZpav"
        Me.txtZpav.Size = New System.Drawing.Size(49, 20)
        Me.txtZpav.TabIndex = 42
        '
        'lblB
        '
        Me.lblB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblB.Location = New System.Drawing.Point(198, 63)
        Me.lblB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(49, 20)
        Me.lblB.TabIndex = 39
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtP
        '
        Me.txtP.Location = New System.Drawing.Point(198, 34)
        Me.txtP.Margin = New System.Windows.Forms.Padding(2)
        Me.txtP.Name = "txtP"
        Me.txtP.Size = New System.Drawing.Size(49, 20)
        Me.txtP.TabIndex = 36
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(198, 4)
        Me.txtArea.Margin = New System.Windows.Forms.Padding(2)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(49, 20)
        Me.txtArea.TabIndex = 33
        '
        'FrmControTerra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(843, 354)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = My.Resources.Resources.pan
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmControTerra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solaio controterra"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.pnlLambda.ResumeLayout(false)
        Me.pnlLambda.PerformLayout
        CType(Me.imgTerra,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlMuro.ResumeLayout(false)
        Me.pnlMuro.PerformLayout
        Me.grpAer.ResumeLayout(false)
        Me.grpAer.PerformLayout
        Me.GrpFw.ResumeLayout(false)
        Me.GrpFw.PerformLayout
        Me.pnlPav.ResumeLayout(false)
        Me.pnlPav.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblUterra As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTrasmTerra As System.Windows.Forms.Label
    Friend WithEvents grpAer As System.Windows.Forms.GroupBox
    Friend WithEvents GrpFw As System.Windows.Forms.GroupBox
    Friend WithEvents txtFw As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents rbtSchermEsp As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSchermMed As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSchermPro As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblHv As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtEps As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtV As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents pnlLambda As System.Windows.Forms.GroupBox
    Friend WithEvents cboTerra As System.Windows.Forms.ComboBox
    Friend WithEvents txtLambdaTerra As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblDt As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlPav As System.Windows.Forms.Panel
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtZpav As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtP As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents imgTerra As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMuro As System.Windows.Forms.Panel
    Friend WithEvents txtUpav As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnInfoC As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
End Class
