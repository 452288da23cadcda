<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfoFAQ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInfoFAQ))
        Me.LblInfoCond = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblInfoCond
        '
        Me.LblInfoCond.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInfoCond.Location = New System.Drawing.Point(16, 14)
        Me.LblInfoCond.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblInfoCond.Name = "LblInfoCond"
        Me.LblInfoCond.Size = New System.Drawing.Size(345, 189)
        Me.LblInfoCond.TabIndex = 35
        Me.LblInfoCond.Text = resources.GetString("LblInfoCond.Text")
        '
        'FrmInfoFAQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 221)
        Me.Controls.Add(Me.LblInfoCond)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInfoFAQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblInfoCond As System.Windows.Forms.Label
End Class
