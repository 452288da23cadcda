' Lists the project's walls from Prog.Pareti in a grid, one row per wall, and lets the user toggle
' each wall's bRel flag in column 4, either one at a time or all together through chkSel. Edits in
' that column are written straight back to the matching wall. A button opens FrmSelRel as a modal
' dialog.
Option Explicit On
Imports it.zenvozo.base

Public Class FrmRel
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)

    End Sub
    ''' <summary>
    ''' The grid is rebuilt on every activation, so wall data changed while the form was inactive is
    ''' shown again. Clearing the rows first prevents duplicates.
    ''' </summary>
    Private Sub FrmRel_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim rows As DataGridViewRowCollection = grdPareti.Rows

        rows.Clear()


        If Prog.Pareti.Any Then

            ' Adding Count rows at once keeps grid row i mapped to Prog.Pareti(i), which the
            ' write-back handler relies on.
            rows.Add(Prog.Pareti.Count)

            For i As Integer = 0 To rows.Count - 1

                With Prog.Pareti(i)

                    rows(i).HeaderCell.Value = (i + 1).ToString
                    rows(i).Cells(0).Value = .Descr
                    rows(i).Cells(1).Value = .OrientDescr
                    rows(i).Cells(2).Value = .U
                    rows(i).Cells(3).Value = .Yie
                    rows(i).Cells(4).Value = .bRel


                End With
            Next

            grdPareti.CurrentCell = Nothing
        End If

    End Sub
    Private Sub GrdPareti_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdPareti.CellValueChanged
        ' Skips header cells (RowIndex -1). Filling the grid on activation also fires this event,
        ' which rewrites the same value.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 4 Then
            Prog.Pareti(e.RowIndex).bRel = Convert.ToBoolean(grdPareti.Rows(e.RowIndex).Cells(4).Value)
        End If
    End Sub
    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSel.CheckedChanged

        For Each r As DataGridViewRow In grdPareti.Rows.Cast(Of DataGridViewRow)
            ' Each assignment fires CellValueChanged, so every wall's bRel follows the checkbox.
            r.Cells(4).Value = chkSel.Checked

        Next

        grdPareti.CurrentCell = Nothing

    End Sub

    Private Sub BtnRel_Click(sender As Object, e As EventArgs) Handles btnRel.Click
        For Each chk As CheckBox In FrmSelRel.pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) Not x.Enabled)

            chk.Enabled = True

        Next
        ' The dialog's parete and its checkbox states are reset before every opening.
        FrmSelRel.parete = Nothing

        FrmSelRel.ShowDialog()

    End Sub

    ''' <summary>
    ''' Redraws chkSel against column 0 whenever widths change, and once the form is first shown.
    ''' </summary>
    Private Sub GrdPareti_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdPareti.ColumnWidthChanged
        ZenvozoForm.DisegnaChkSelInGrd(chkSel, grdPareti, 0)

    End Sub

    Private Sub FrmRel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ZenvozoForm.DisegnaChkSelInGrd(chkSel, grdPareti, 0)

    End Sub
End Class
