' Edits the substitution data of one material in three linked grids. Modules are rows of GrdModuli
' and columns of GrdValori; indicators are rows of GrdIndic and rows of GrdValori, with one value
' per indicator and module. The constructor builds the grid layout from a default ClsMatSost. Each
' activation then takes mat.DatiSost as the working sos, snapshots it in sos0 and fills the grids
' through Carica. Checkbox and cell handlers write straight into sos and show or hide the matching
' GrdValori column or row. Annulla puts the snapshot back, Nuovo starts from a fresh object and
' Salva writes the material.
Imports it.zenvozo.base

Public Class FrmMatSost
    ''' <summary>
    ''' Set by the caller before the form is shown; each activation reads its DatiSost and Descr.
    ''' </summary>
    Public mat As New ClsMateriale
    Dim sos As New ClsMatSost
    ''' <summary>
    ''' Clone of the data taken at each activation, read only by Annulla to restore it.
    ''' </summary>
    Dim sos0 As New ClsMatSost
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni aggiuntive all'interno di InitializeComponent.
        Prog.ColForm(Me)
        Me.Size = FrmMainPan.MisuraInt
        ' A fresh default object supplies only counts and labels here, so the rows and columns
        ' created now must cover the counts of any data Carica loads later.
        With sos
            For i1 As Integer = 0 To .Moduli.Count - 1
                GrdValori.Columns.Add("Col" & i1, .Moduli.Item(i1).Item1)

                GrdValori.Columns(i1).Width = 60
                GrdValori.Columns(i1).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Column i1 of GrdValori is module i1, and it stays hidden while that module's
                ' flag is not 1.
                GrdValori.Columns(i1).Visible = .Bmoduli(i1) = 1
            Next
            GrdValori.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            GrdValori.DefaultCellStyle.BackColor = Color.LightYellow
            GrdValori.Rows.Add(.Indicatori.Count)
            For i1 As Integer = 0 To .Indicatori.Count - 1
                GrdValori.Rows(i1).HeaderCell.Value = .Indicatori(i1).Item3
                GrdValori.Rows(i1).Visible = .Bindicatori(i1) = 1
            Next
            GrdValori.ClearSelection()
            GrdModuli.Rows.Add(.Moduli.Count)
            For i1 As Integer = 0 To .Moduli.Count - 1
                With GrdModuli.Rows(i1)
                    .HeaderCell.Value = sos.Moduli.Item(i1).Item1
                    .Cells(0).Value = sos.Bmoduli(i1) = 1
                    .Cells(1).Value = sos.Moduli.Item(i1).Item2
                    .Cells(2).Value = sos.Moduli.Item(i1).Item3
                End With
            Next
            GrdModuli.ClearSelection()
            GrdIndic.Rows.Add(.Indicatori.Count)
            For i1 As Integer = 0 To .Indicatori.Count - 1
                With GrdIndic.Rows(i1)
                    .HeaderCell.Value = sos.Indicatori.Item(i1).Item3
                    .Cells(0).Value = True
                    .Cells(1).Value = sos.Indicatori.Item(i1).Item1
                    .Cells(2).Value = sos.Indicatori.Item(i1).Item2
                    .Cells(3).Value = sos.Indicatori.Item(i1).Item4
                End With
            Next
            GrdIndic.ClearSelection()
        End With

    End Sub
    Private Sub FrmSostMat_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Grd_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdModuli.CurrentCellDirtyStateChanged, GrdIndic.CurrentCellDirtyStateChanged
        Dim objGridView As DataGridView = sender
        ' Commits a checkbox click at once, so CellValueChanged runs on the click instead of when
        ' the cell loses focus.
        If objGridView.IsCurrentCellDirty Then
            objGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub GrdModuli_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdModuli.CellContentClick

    End Sub

    Private Sub GrdModuli_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdModuli.CellValueChanged
        ' Header cells report row index -1 and are ignored.
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                If GrdModuli.Rows(e.RowIndex).Cells(0).Value Then
                    sos.Bmoduli(e.RowIndex) = 1
                Else
                    sos.Bmoduli(e.RowIndex) = 0
                End If
                GrdValori.Columns(e.RowIndex).Visible = sos.Bmoduli(e.RowIndex) = 1
                ' Module 0 and modules 1 to 3 exclude each other: checking row 0 unchecks rows
                ' 1-3, and unchecking it checks them. Each assignment raises this handler again
                ' for that row, which then updates its flag and column.
                If e.RowIndex = 0 Then
                    For i1 As Integer = 1 To 3
                        GrdModuli.Rows(i1).Cells(0).Value = Not GrdModuli.Rows.Item(e.RowIndex).Cells(0).Value
                    Next
                End If
                ' Checking module 6 clears modules 7 to 13, while unchecking it leaves them as
                ' they are; this needs at least 14 module rows.
                If e.RowIndex = 6 Then
                    If GrdModuli.Rows(e.RowIndex).Cells(0).Value Then
                        For i1 As Integer = 7 To 13
                            GrdModuli.Rows(i1).Cells(0).Value = False
                        Next
                    End If
                End If

            End If

        End If
    End Sub

    Private Sub GrdIndic_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdIndic.CellContentClick

    End Sub

    Private Sub GrdIndic_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdIndic.CellValueChanged
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                If GrdIndic.Rows(e.RowIndex).Cells(0).Value Then
                    sos.Bindicatori(e.RowIndex) = 1
                Else
                    sos.Bindicatori(e.RowIndex) = 0
                End If
                GrdValori.Rows(e.RowIndex).Visible = sos.Bindicatori(e.RowIndex) = 1
            End If

        End If
    End Sub

    Private Sub CboUnitDich_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboUnitDich.SelectedIndexChanged
        ' The combo index is 0-based and the stored type is 1-based, so index 2 is stored as 3.
        sos.TipoUnitDich = CByte(CboUnitDich.SelectedIndex + 1)
    End Sub

    Private Sub TxtValDich_TextChanged(sender As Object, e As EventArgs) Handles TxtValDich.TextChanged
        sos.ValUnitDich = ZenvozoUtil.Val(TxtValDich.Text)
    End Sub

    Private Sub TxtValDich_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtValDich.KeyPress
        ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub FrmMatSost_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the form reloads from mat and takes a new
        ' snapshot.
        sos = mat.DatiSost
        sos0 = sos.Clone
        Carica()
    End Sub
    ''' <summary>
    ''' Cell assignments here raise CellValueChanged, so the handlers above run and apply their
    ''' rules while the data loads.
    ''' </summary>
    Private Sub Carica()
        Txtdescr.Text = mat.Descr
        CboUnitDich.SelectedIndex = sos.TipoUnitDich - 1
        TxtValDich.Text = sos.ValUnitDich.ToString
        For i1 As Integer = 0 To sos.Moduli.Count - 1
            GrdModuli.Rows(i1).Cells(0).Value = sos.Bmoduli(i1) = 1
        Next
        GrdModuli.ClearSelection()
        For i1 As Integer = 0 To sos.Indicatori.Count - 1
            GrdIndic.Rows(i1).Cells(0).Value = sos.Bindicatori(i1) = 1
        Next
        GrdIndic.ClearSelection()
        For i1 As Integer = 0 To sos.Indicatori.Count - 1
            For i2 As Integer = 0 To sos.Moduli.Count - 1
                ' Valori is indexed by indicator, then module, matching the rows and columns of
                ' GrdValori.
                GrdValori.Rows(i1).Cells(i2).Value = sos.Valori(i1, i2).ToString
            Next
        Next
        GrdValori.ClearSelection()
    End Sub

    Private Sub GrdValori_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdValori.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        With GrdValori.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ZenvozoForm.ValCella(.Value, 0, -1, 0)
            ' Stores the cell's number at the same indicator and module position that Carica reads
            ' from.
            sos.Valori(e.RowIndex, e.ColumnIndex) = ZenvozoUtil.Val(.Value.ToString)
        End With
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.Close()
        FrmParSost.Show()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        ' Restores a clone, so sos0 stays intact if Annulla is used again after a later
        ' activation.
        mat.DatiSost = sos0.Clone
        Me.Close()
        FrmParSost.Show()
    End Sub

    Private Sub Grd_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles GrdIndic.ColumnWidthChanged, GrdModuli.ColumnWidthChanged
        Dim Grd = CType(sender, DataGridView)
        Dim Chk As CheckBox
        ' A grid Tag of 2 picks the indicator header checkbox; any other tag picks the module one.
        If CInt(Grd.Tag) = 2 Then
            Chk = ChkBindic
        Else
            Chk = ChkBmod
        End If
        ZenvozoForm.DisegnaChkSelInGrd(Chk, Grd, 0)
    End Sub

    Private Sub ChkBmod_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBmod.CheckedChanged
        ' Rows are set in order, so a later row overrides a cascade. Checking all sets row 0,
        ' which clears rows 1-3, and the loop then checks them again.
        For Each r As DataGridViewRow In GrdModuli.Rows
            r.Cells(0).Value = ChkBmod.Checked
        Next
        GrdModuli.ClearSelection()
    End Sub

    Private Sub ChkBindic_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBindic.CheckedChanged
        ' Each assignment runs GrdIndic_CellValueChanged, so the flags and GrdValori rows follow.
        For Each r As DataGridViewRow In GrdIndic.Rows
            r.Cells(0).Value = ChkBindic.Checked
        Next
        GrdIndic.ClearSelection()
    End Sub

    Private Sub BntNuovo_Click(sender As Object, E As EventArgs) Handles BtnNuovo.Click
        ' sos0 is kept, so Annulla still returns to the data from the last activation.
        sos = New ClsMatSost
        mat.DatiSost = sos
        Carica()
    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        With mat
            ' Marks the material as the user's own before writing it to the "materiali" table
            ' through the user connection; one from the main archive goes in as a new material.
            If .bUte <> 1 Then .ID = 0
            .bUte = 1
            .azienda = "UTE"
            .Salva(ZenvozoIO.connUte, "materiali")
        End With

    End Sub
End Class
