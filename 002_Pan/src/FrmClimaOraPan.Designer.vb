<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmClimaOraPan
    Inherits it.zenvozo.base.FrmClimaOra

    'richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1.SuspendLayout()
        Me.tpAnno.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrmClimaOraPan
        '
        Me.Name = "FrmClimaOraPan"
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.tpAnno.ResumeLayout(False)
        Me.tpAnno.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
