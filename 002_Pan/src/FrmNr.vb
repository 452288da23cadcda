Public Class FrmNr
    ''' <summary>
    ''' ColForm runs after InitializeComponent, so designer settings cannot override it.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        it.zenvozo.base.ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)

    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

End Class
