Public Class FrmInfoFAQ

    ''' <summary>
    ''' Called after InitializeComponent so the controls reached through Me already exist.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call it.zenvozo.base.ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)

    End Sub

End Class
