''' <summary>
''' Closes this form when its click handler runs.
''' </summary>
Public Class FrmInfo
    Private Sub BtnOk_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class
