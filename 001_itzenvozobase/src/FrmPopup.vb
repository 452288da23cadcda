''' <summary>Avviso con il testo sTesto e la scelta di non mostrarlo più (impostazione BShow della libreria).</summary>
Public Class FrmPopup
    Inherits Form

    ''' <summary>
    ''' Must be set before the form is shown. OnLoad copies it to the label once, and later changes
    ''' are not displayed.
    ''' </summary>
    Public sTesto As String = ""
    Private ReadOnly lblTesto As New Label With {.Location = New Point(15, 15), .Size = New Size(410, 110), .Font = New Font("Arial", 10)}
    Friend ReadOnly chkNonMostrare As New CheckBox With {.Text = "Non mostrare più questo messaggio", .Location = New Point(15, 135), .AutoSize = True}
    Private ReadOnly btnOk As New Button With {.Text = "OK", .Location = New Point(345, 130), .Size = New Size(80, 28), .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Avviso"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(440, 170)
        BackColor = Color.White
        Controls.AddRange({lblTesto, chkNonMostrare, btnOk})
        AcceptButton = btnOk
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        lblTesto.Text = sTesto
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Runs on any close, whether by OK or the window's close box. A ticked box sets BShow to False
    ''' and persists it, while an unticked box leaves the stored setting untouched.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        If chkNonMostrare.Checked Then
            My.Settings.BShow = False
            My.Settings.Save()
        End If
        MyBase.OnFormClosed(e)
    End Sub
End Class
