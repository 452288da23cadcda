''' <summary>
''' Edits paired ur and sd values in a two-column grid: on load, Carica fills one row per ur entry,
''' OK rebuilds both arrays from the grid, and Cancel leaves ur as Nothing.
''' </summary>
Public Class FrmMuVar
    Public ur() As Double
    Public sd() As Double

    Private Sub FrmMuVar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Carica()
    End Sub

    Private Sub Carica()
        With grdSd.Rows
            .Clear()
            If Not ur Is Nothing Then
                If ur.Length > 0 Then
                    .Add(ur.Length)
                    For i As Integer = 0 To ur.Length - 1
                        .Item(i).Cells(0).Value = ur(i).ToString
                        ' sd must be at least as long as ur, or this indexing throws.
                        .Item(i).Cells(1).Value = sd(i).ToString
                    Next
                End If
            End If
        End With
    End Sub

    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)
    End Sub

    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ur = Nothing
        Close()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With grdSd
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            ' The last grid row is left out of both arrays, so a grid with one row gives empty
            ' arrays.
            ReDim ur(.Rows.Count - 2)
            ReDim sd(.Rows.Count - 2)
            For i As Integer = 0 To ur.Length - 1
                ur(i) = it.zenvozo.base.ZenvozoUtil.Val(Convert.ToString(.Rows(i).Cells(0).Value))
                sd(i) = it.zenvozo.base.ZenvozoUtil.Val(Convert.ToString(.Rows(i).Cells(1).Value))
            Next
            ' Sorts ur numerically and moves each sd entry with its ur value, keeping pairs
            ' aligned.
            Array.Sort(ur, sd)
        End With
        Close()
    End Sub
End Class
