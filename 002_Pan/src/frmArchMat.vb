' Hosts the UcArchMat1 material archive control and reacts to its events: the hygrometric button
' is shown only when exactly one material is listed, and the specific-heat button only when the
' current material's category is "PCM". The hygrometric button edits a clone of the current
' material's CarDina and writes it back only on OK. The specific-heat dialog opens only for a
' material that has a description.
Imports it.zenvozo.base

Public Class FrmArchMat
    Private Sub VisualizzaIgro(lstmat As List(Of ClsMateriale)) Handles UcArchMat1.VisualizzaIgro
        BtnIgro.Visible = (lstmat.Count = 1)
    End Sub
    Private Sub VisualizzaPCM() Handles UcArchMat1.Visualizza
        btnCp.Visible = UcArchMat1.materiale.cat = "PCM"
    End Sub

    ''' <summary>
    ''' Dynamic data is opened from the user connection only when Bdina is positive; nr is passed
    ''' through unchanged.
    ''' </summary>
    Private Sub ApriCarDina(ByVal mat As ClsMateriale, ByVal IDmat As Integer, nr As Integer) Handles UcArchMat1.ApriCarDina
        If mat.CarDina.Bdina > 0 Then
            mat.CarDina.Apri(ZenvozoIO.connUte, IDmat, tematCar.ute, nr)
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        BtnSost.Visible = False 'non ancora sviluppato
    End Sub

    Private Sub BtnIgro_Click(sender As Object, e As EventArgs) Handles BtnIgro.Click
        ' Editing a clone means a cancelled dialog leaves the material's data untouched.
        FrmCarDinaMat.CarDina = UcArchMat1.materiale.CarDina.Clone
        If FrmCarDinaMat.ShowDialog = DialogResult.OK Then
            UcArchMat1.materiale.CarDina = FrmCarDinaMat.CarDina
            ' A LambdaP of 0 never prompts; LambdaP 0.04 against Lambda 0.035 does.
            If UcArchMat1.materiale.CarDina.LambdaP > 0 AndAlso UcArchMat1.materiale.CarDina.LambdaP <> UcArchMat1.materiale.Lambda Then
                If MessageBox.Show("Assegnare il lambda di progetto al materiale corrente?", "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    UcArchMat1.materiale.Lambda = UcArchMat1.materiale.CarDina.LambdaP
                End If
            End If
        End If
    End Sub


    Private Sub BtnCp_Click(sender As Object, e As EventArgs) Handles btnCp.Click
        ' An empty description is taken to mean the material is not yet saved in the archive.
        If UcArchMat1.materiale.Descr = "" Then
            MessageBox.Show("È necessario associare la curva del calore specifico ad un materiale in archivio." & Chr(13) & Chr(10) & "Seleziona dalla tabella o inserisci i dati di un nuovo materiale e salvarlo", "!",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With FrmCp
            .bUte = True
            .mat = UcArchMat1.materiale
            .Owner = Me
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnSost_Click(sender As Object, e As EventArgs) Handles BtnSost.Click
        FrmMatSost.mat = UcArchMat1.materiale
        FrmMatSost.ShowDialog()
    End Sub
End Class
