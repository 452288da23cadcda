<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPosiz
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblPos12 = New System.Windows.Forms.Label()
        Me.lblPos17 = New System.Windows.Forms.Label()
        Me.lblPos16 = New System.Windows.Forms.Label()
        Me.lblPos15 = New System.Windows.Forms.Label()
        Me.lblPos14 = New System.Windows.Forms.Label()
        Me.lblPos13 = New System.Windows.Forms.Label()
        Me.lblPos11 = New System.Windows.Forms.Label()
        Me.lblPos10 = New System.Windows.Forms.Label()
        Me.lblPos9 = New System.Windows.Forms.Label()
        Me.lblPos8 = New System.Windows.Forms.Label()
        Me.lblPos7 = New System.Windows.Forms.Label()
        Me.lblPos6 = New System.Windows.Forms.Label()
        Me.lblPos5 = New System.Windows.Forms.Label()
        Me.lblPos4 = New System.Windows.Forms.Label()
        Me.lblPos3 = New System.Windows.Forms.Label()
        Me.lblPos2 = New System.Windows.Forms.Label()
        Me.lblPos1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPos12
        '
        Me.lblPos12.BackColor = System.Drawing.Color.Transparent
        Me.lblPos12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos12.Location = New System.Drawing.Point(586, 356)
        Me.lblPos12.Name = "lblPos12"
        Me.lblPos12.Size = New System.Drawing.Size(49, 141)
        Me.lblPos12.TabIndex = 16
        Me.lblPos12.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.lblPos12, "Solaio su vespaio sotto ambiente riscaldato")
        '
        'lblPos17
        '
        Me.lblPos17.BackColor = System.Drawing.Color.Transparent
        Me.lblPos17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos17.Location = New System.Drawing.Point(597, 202)
        Me.lblPos17.Name = "lblPos17"
        Me.lblPos17.Size = New System.Drawing.Size(67, 108)
        Me.lblPos17.TabIndex = 15
        Me.lblPos17.Tag = "17"
        Me.ToolTip1.SetToolTip(Me.lblPos17, "Solaio tra ambienti riscaldati")
        '
        'lblPos16
        '
        Me.lblPos16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPos16.BackColor = System.Drawing.Color.Transparent
        Me.lblPos16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos16.Location = New System.Drawing.Point(92, 295)
        Me.lblPos16.Name = "lblPos16"
        Me.lblPos16.Size = New System.Drawing.Size(49, 97)
        Me.lblPos16.TabIndex = 14
        Me.lblPos16.Tag = "16"
        Me.ToolTip1.SetToolTip(Me.lblPos16, "Solaio tra ambiente non riscaldato e esterno." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Flusso discendente.")
        '
        'lblPos15
        '
        Me.lblPos15.BackColor = System.Drawing.Color.Transparent
        Me.lblPos15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos15.Location = New System.Drawing.Point(683, 421)
        Me.lblPos15.Name = "lblPos15"
        Me.lblPos15.Size = New System.Drawing.Size(60, 152)
        Me.lblPos15.TabIndex = 13
        Me.lblPos15.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.lblPos15, "Solaio su vespaio aerato sotto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ambiente non riscaldato")
        '
        'lblPos14
        '
        Me.lblPos14.BackColor = System.Drawing.Color.Transparent
        Me.lblPos14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos14.Location = New System.Drawing.Point(792, 389)
        Me.lblPos14.Name = "lblPos14"
        Me.lblPos14.Size = New System.Drawing.Size(55, 103)
        Me.lblPos14.TabIndex = 12
        Me.lblPos14.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.lblPos14, "Solaio controterra sotto ambiente non riscaldato")
        '
        'lblPos13
        '
        Me.lblPos13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPos13.BackColor = System.Drawing.Color.Transparent
        Me.lblPos13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos13.Location = New System.Drawing.Point(217, 310)
        Me.lblPos13.Name = "lblPos13"
        Me.lblPos13.Size = New System.Drawing.Size(49, 116)
        Me.lblPos13.TabIndex = 11
        Me.lblPos13.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.lblPos13, "Solaio tra ambiente riscaldato e esterno." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Flusso discendente.")
        '
        'lblPos11
        '
        Me.lblPos11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPos11.BackColor = System.Drawing.Color.Transparent
        Me.lblPos11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos11.Location = New System.Drawing.Point(420, 417)
        Me.lblPos11.Name = "lblPos11"
        Me.lblPos11.Size = New System.Drawing.Size(62, 113)
        Me.lblPos11.TabIndex = 10
        Me.lblPos11.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.lblPos11, "Solaio controterra sotto ambiente riscaldato")
        '
        'lblPos10
        '
        Me.lblPos10.BackColor = System.Drawing.Color.Transparent
        Me.lblPos10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos10.Location = New System.Drawing.Point(692, 303)
        Me.lblPos10.Name = "lblPos10"
        Me.lblPos10.Size = New System.Drawing.Size(60, 108)
        Me.lblPos10.TabIndex = 9
        Me.lblPos10.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.lblPos10, "Solaio tra ambiente riscaldato e ambiente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non riscaldato. Flusso discendente.")
        '
        'lblPos9
        '
        Me.lblPos9.BackColor = System.Drawing.Color.Transparent
        Me.lblPos9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos9.Location = New System.Drawing.Point(89, 198)
        Me.lblPos9.Name = "lblPos9"
        Me.lblPos9.Size = New System.Drawing.Size(67, 81)
        Me.lblPos9.TabIndex = 8
        Me.lblPos9.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.lblPos9, "Copertura su ambiente non riscaldato")
        '
        'lblPos8
        '
        Me.lblPos8.BackColor = System.Drawing.Color.Transparent
        Me.lblPos8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos8.Location = New System.Drawing.Point(600, 73)
        Me.lblPos8.Name = "lblPos8"
        Me.lblPos8.Size = New System.Drawing.Size(62, 105)
        Me.lblPos8.TabIndex = 7
        Me.lblPos8.Tag = "8"
        Me.ToolTip1.SetToolTip(Me.lblPos8, "Copertura verso l'esterno")
        '
        'lblPos7
        '
        Me.lblPos7.BackColor = System.Drawing.Color.Transparent
        Me.lblPos7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos7.Location = New System.Drawing.Point(420, 285)
        Me.lblPos7.Name = "lblPos7"
        Me.lblPos7.Size = New System.Drawing.Size(58, 103)
        Me.lblPos7.TabIndex = 6
        Me.lblPos7.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.lblPos7, "Solaio tra ambiente riscaldato e ambiente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non riscaldato. Flusso ascendente.")
        '
        'lblPos6
        '
        Me.lblPos6.BackColor = System.Drawing.Color.Transparent
        Me.lblPos6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos6.Location = New System.Drawing.Point(9, 243)
        Me.lblPos6.Name = "lblPos6"
        Me.lblPos6.Size = New System.Drawing.Size(74, 61)
        Me.lblPos6.TabIndex = 5
        Me.lblPos6.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.lblPos6, "Parete tra ambiente non" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "riscaldato e esterno")
        '
        'lblPos5
        '
        Me.lblPos5.BackColor = System.Drawing.Color.Transparent
        Me.lblPos5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos5.Location = New System.Drawing.Point(813, 322)
        Me.lblPos5.Name = "lblPos5"
        Me.lblPos5.Size = New System.Drawing.Size(97, 50)
        Me.lblPos5.TabIndex = 4
        Me.lblPos5.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.lblPos5, "Parete controterra verso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ambiente non riscaldato")
        '
        'lblPos4
        '
        Me.lblPos4.BackColor = System.Drawing.Color.Transparent
        Me.lblPos4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos4.Location = New System.Drawing.Point(710, 107)
        Me.lblPos4.Name = "lblPos4"
        Me.lblPos4.Size = New System.Drawing.Size(101, 61)
        Me.lblPos4.TabIndex = 3
        Me.lblPos4.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.lblPos4, "Parete tra ambiente riscaldato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e esterno")
        '
        'lblPos3
        '
        Me.lblPos3.BackColor = System.Drawing.Color.Transparent
        Me.lblPos3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos3.Location = New System.Drawing.Point(812, 199)
        Me.lblPos3.Name = "lblPos3"
        Me.lblPos3.Size = New System.Drawing.Size(101, 61)
        Me.lblPos3.TabIndex = 2
        Me.lblPos3.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.lblPos3, "Parete controterra verso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ambiente riscaldato")
        '
        'lblPos2
        '
        Me.lblPos2.BackColor = System.Drawing.Color.Transparent
        Me.lblPos2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos2.Location = New System.Drawing.Point(498, 202)
        Me.lblPos2.Name = "lblPos2"
        Me.lblPos2.Size = New System.Drawing.Size(90, 61)
        Me.lblPos2.TabIndex = 1
        Me.lblPos2.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.lblPos2, "Parete tra ambiente riscaldato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e ambiente non riscaldato")
        '
        'lblPos1
        '
        Me.lblPos1.BackColor = System.Drawing.Color.Transparent
        Me.lblPos1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPos1.Location = New System.Drawing.Point(500, 303)
        Me.lblPos1.Name = "lblPos1"
        Me.lblPos1.Size = New System.Drawing.Size(91, 53)
        Me.lblPos1.TabIndex = 0
        Me.lblPos1.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.lblPos1, "Parete tra ambienti riscaldati")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1011, 685)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.SchemaPAN7
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.Controls.Add(Me.lblPos12)
        Me.Panel2.Controls.Add(Me.lblPos17)
        Me.Panel2.Controls.Add(Me.lblPos16)
        Me.Panel2.Controls.Add(Me.lblPos15)
        Me.Panel2.Controls.Add(Me.lblPos14)
        Me.Panel2.Controls.Add(Me.lblPos13)
        Me.Panel2.Controls.Add(Me.lblPos11)
        Me.Panel2.Controls.Add(Me.lblPos10)
        Me.Panel2.Controls.Add(Me.lblPos9)
        Me.Panel2.Controls.Add(Me.lblPos8)
        Me.Panel2.Controls.Add(Me.lblPos7)
        Me.Panel2.Controls.Add(Me.lblPos6)
        Me.Panel2.Controls.Add(Me.lblPos5)
        Me.Panel2.Controls.Add(Me.lblPos4)
        Me.Panel2.Controls.Add(Me.lblPos3)
        Me.Panel2.Controls.Add(Me.lblPos2)
        Me.Panel2.Controls.Add(Me.lblPos1)
        Me.Panel2.Location = New System.Drawing.Point(15, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(981, 648)
        Me.Panel2.TabIndex = 1
        '
        'FrmPosiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1011, 685)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmPosiz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona la posizione della struttura"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblPos12 As System.Windows.Forms.Label
    Friend WithEvents lblPos17 As System.Windows.Forms.Label
    Friend WithEvents lblPos16 As System.Windows.Forms.Label
    Friend WithEvents lblPos15 As System.Windows.Forms.Label
    Friend WithEvents lblPos14 As System.Windows.Forms.Label
    Friend WithEvents lblPos13 As System.Windows.Forms.Label
    Friend WithEvents lblPos11 As System.Windows.Forms.Label
    Friend WithEvents lblPos10 As System.Windows.Forms.Label
    Friend WithEvents lblPos9 As System.Windows.Forms.Label
    Friend WithEvents lblPos8 As System.Windows.Forms.Label
    Friend WithEvents lblPos7 As System.Windows.Forms.Label
    Friend WithEvents lblPos6 As System.Windows.Forms.Label
    Friend WithEvents lblPos5 As System.Windows.Forms.Label
    Friend WithEvents lblPos4 As System.Windows.Forms.Label
    Friend WithEvents lblPos3 As System.Windows.Forms.Label
    Friend WithEvents lblPos2 As System.Windows.Forms.Label
    Friend WithEvents lblPos1 As System.Windows.Forms.Label
End Class
