Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Avvio: la schermata iniziale, i passi di modAvvio, poi la licenza. Senza licenza il
        ''' programma si chiude prima della finestra principale, che chiude lei la schermata iniziale.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            FrmSplash.Show()
            FrmSplash.Refresh()
            PreparaAvvio()
            Dim bAvvio As Boolean = False
            AvviaSoftware(VerifAttiv(True), Sub() bAvvio = True)
            e.Cancel = Not bAvvio
        End Sub
    End Class
End Namespace
