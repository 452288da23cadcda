<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfoMat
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PicNuovo = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PicOpera = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PicNuovo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PicOpera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(692, 539)
        Me.Panel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(668, 511)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PicNuovo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(660, 485)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Materiali di nuova installazione"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PicNuovo
        '
        Me.PicNuovo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicNuovo.Image = My.Resources.Resources.matNuovo
        Me.PicNuovo.Location = New System.Drawing.Point(3, 3)
        Me.PicNuovo.Name = "PicNuovo"
        Me.PicNuovo.Size = New System.Drawing.Size(654, 479)
        Me.PicNuovo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicNuovo.TabIndex = 9
        Me.PicNuovo.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PicOpera)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(660, 485)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Materiali già in opera"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PicOpera
        '
        Me.PicOpera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicOpera.Image = My.Resources.Resources.matOpera
        Me.PicOpera.Location = New System.Drawing.Point(3, 3)
        Me.PicOpera.Name = "PicOpera"
        Me.PicOpera.Size = New System.Drawing.Size(654, 479)
        Me.PicOpera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicOpera.TabIndex = 12
        Me.PicOpera.TabStop = False
        '
        'FrmInfoMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(692, 539)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmInfoMat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "?"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PicNuovo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PicOpera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents PicNuovo As PictureBox
    Friend WithEvents PicOpera As PictureBox
End Class
