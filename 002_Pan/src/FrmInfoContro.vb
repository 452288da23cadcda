''' <summary>
''' Information dialog whose only handled action, OK, closes it.
''' </summary>
Public Class FrmInfoContro

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

End Class
