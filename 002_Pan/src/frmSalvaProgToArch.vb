''' <summary>
''' Dialog that stores the clicked button's Tag in R, then hides itself.
''' </summary>
Public Class frmSalvaProgToArch
    Public R As Integer
    Private Sub frmSalvaProgToArch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btnSiTutti.Click, btnSi.Click, btnNoTutti.Click, btnNo.Click
        ' Each button's Tag must convert to Integer, or this cast throws.
        R = CType(sender, Button).Tag
        ' Hiding rather than closing keeps the form, and R, available afterwards.
        Me.Hide()
    End Sub
End Class
