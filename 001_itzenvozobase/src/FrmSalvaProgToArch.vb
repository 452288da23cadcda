Public Class FrmSalvaProgToArch

    Public DR As ZenvozoIO.Salva
    Private Sub Btn_Click(sender As Object, e As EventArgs) Handles btnSi.Click, btnNo.Click, btnSiTutti.Click, btnNoTutti.Click
        ' Each button's Tag holds its Salva value as text.
        System.Enum.TryParse(Of ZenvozoIO.Salva)(CType(sender, Button).Tag.ToString, DR)
        Me.Close()
    End Sub

    Private Sub FrmSalvaProgToArch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim st As New System.Diagnostics.StackTrace

        Dim sf() As System.Diagnostics.StackFrame = st.GetFrames
        ' If Close is not on the call stack, the window was closed another way, which counts as
        ' NoTutti.
        If Not sf.Any(Function(x) x.GetMethod.Name.Equals("Close")) Then
            DR = ZenvozoIO.Salva.NoTutti
        End If

    End Sub


End Class
