''' <summary>
''' Edits two matched lists of numbers, ur and sd, in a two-column grid. On load the grid is filled
''' from the arrays. OK rebuilds both arrays from the grid, and Cancel sets ur to Nothing. Both
''' buttons only hide the form, so the caller can read the fields afterwards.
''' </summary>
Public Class frmMuVar
    Public ur() As Double
    Public sd() As Double

    Private Sub frmMuVar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        carica()
    End Sub

    Private Sub carica()
        With grdSd.Rows
            .Clear()

            If Not ur Is Nothing AndAlso ur.Length > 0 Then
                .Add(ur.Length)

                For i As Integer = 0 To ur.Length - 1
                    .Item(i).Cells(0).Value = ur(i).ToString
                    ' sd is read with the same index as ur, so it must have at least as many items
                    ' as ur.
                    .Item(i).Cells(1).Value = sd(i).ToString
                Next

            End If
        End With

    End Sub

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call it.zenvozo.base.ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)
    End Sub
    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        ur = Nothing
        Hide()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        With grdSd
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            ' With Rows.Count - 2, the last grid row is skipped. For example, 4 rows give arrays
            ' with indices 0 to 2.
            ReDim ur(.Rows.Count - 2)
            ReDim sd(.Rows.Count - 2)
            For i As Integer = 0 To ur.Length - 1
                ur(i) = Val(it.zenvozo.base.ZenvozoUtil.VirgPunto(Convert.ToString(.Rows(i).Cells(0).Value)))
                sd(i) = Val(it.zenvozo.base.ZenvozoUtil.VirgPunto(Convert.ToString(.Rows(i).Cells(1).Value)))
            Next
            ' Sorts ur numerically and moves each sd item with its ur key, so the pairs stay
            ' matched.
            Array.Sort(ur, sd)
        End With
        Hide()
    End Sub

End Class
