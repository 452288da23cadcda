''' <summary>Schermata iniziale, chiusa da FrmMainPan al caricamento.</summary>
Public Class FrmSplash
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        ' The form is sized to the splash image first, so the label can be placed 30 pixels above
        ' the bottom edge of that image.
        BackgroundImage = My.Resources.splashPan8
        ClientSize = BackgroundImage.Size
        ' The version shown is the major and minor number from the running application's assembly
        ' information.
        Controls.Add(New Label With {.Text = $"PAN {My.Application.Info.Version.Major}.{My.Application.Info.Version.Minor} - avvio in corso...",
                                     .AutoSize = True, .BackColor = Color.Transparent, .Location = New Point(12, ClientSize.Height - 30)})
    End Sub
End Class
