Public NotInheritable Class frmAbout
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Prog.ColForm(Me)
        ' Shows Major.Minor.Build only, e.g. 8.2.15; the update text comes from the assembly
        ' Description.
        lblVers.Text = String.Format("Versione {0}", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build)
        lblData.Text = String.Format("Ultimo aggiornamento: {0}", My.Application.Info.Description)
    End Sub
End Class
