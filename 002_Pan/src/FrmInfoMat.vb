Public Class FrmInfoMat

    ''' <summary>
    ''' ColForm runs after InitializeComponent, once the tabs and pictures exist.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)

    End Sub
End Class
