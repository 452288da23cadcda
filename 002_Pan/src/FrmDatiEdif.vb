' Edits the project's building data: the type of intervention, public or private use, the limit
' period, and the tax-deduction option, with each choice written straight into the shared Prog
' object. GrdUlim shows three transmittance rows (reference, minimum requirements, deduction) for
' roofs, walls and floors. Load sets the controls from Prog, which fires the change handlers; they
' then refill the period list and the grid. The deduction checkbox and row 2 follow a rule shared
' by three handlers: private use and an intervention type from 2 to 4.
Imports it.zenvozo.base

Public Class FrmDatiEdif
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        modCom.Inizializza(Me)

        With GrdUlim
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "Trasmittanza dell'edificio di riferimento U_rif [W/m²K]"
            .Rows(1).HeaderCell.Value = "Trasmittanza massima requisiti minimi U_lim [W/m²K]"
            .Rows(2).HeaderCell.Value = "Trasmittanza massima detrazioni fiscali U_bonus [W/m²K]"
            .Rows(2).Visible = 0
            ' These tags are matched against the Tag text of the intervention radio buttons, so a
            ' type whose Tag contains "Urif" shows the reference row.
            .Rows(0).Tag = "Urif" : .Rows(1).Tag = "Ulim"
        End With

    End Sub

    Private Sub FrmDatiEdif_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If it.zenvozo.base.My.Settings.BShow Then
            Using frm = New FrmPopup()
                frm.sTesto = "La nuova versione di PAN 8.1 è aggiornata con le indicazioni del DM 28/10/2025 che introduce i nuovi requisiti minimi a partire dal 3 giugno 2026."
                frm.ShowDialog()
            End Using
        End If

        pnlNorma.BringToFront()

        ' The radio button's TabIndex is the intervention code, so its TabIndex must equal its
        ' value in Prog.TipoInterv.
        Dim rbtSel = GrpTipoProg.Controls.OfType(Of RadioButton).
            Where(Function(rbt) CByte(rbt.TabIndex) = Prog.TipoInterv).First
        ' Checking the button runs its CheckedChanged handler, which sets the checkbox visibility
        ' and the grid rows before the use type is restored.
        rbtSel.Checked = True

        ChkDetr.Checked = Prog.Bdetr
        Dim rbtUsoSel = GrpDestUso.Controls.OfType(Of RadioButton).
            Where(Function(rbt) CType(rbt.Tag, Byte) = Prog.DestUsoIsPriv).First
        ' This runs RbtDest_CheckedChanged, which refills cboPeriodo before the stored index is
        ' applied below.
        rbtUsoSel.Checked = True

        CboPeriodo.SelectedIndex = Prog.AnnoLim
        lblZona.Text = Prog.Clima.ZC
    End Sub

    Private Sub RbtTipoProg_CheckedChanged(sender As Object, e As EventArgs) Handles RbtTipoProg0.CheckedChanged,
        RbtTipoProg1.CheckedChanged, RbtTipoProg2.CheckedChanged,
        RbtTipoProg3.CheckedChanged, RbtTipoProg4.CheckedChanged

        Dim rbt = DirectCast(sender, RadioButton)

        If rbt.Checked Then
            Prog.TipoInterv = rbt.TabIndex
            ' For example, private use with type 3 shows the checkbox, while public use or type 1
            ' hides it.
            ChkDetr.Visible = (Prog.DestUsoIsPriv = 1 AndAlso Prog.TipoInterv > 1) And Prog.TipoInterv < 5
            pnlUlim.Visible = True

            For Each ugiu In {GrdUlim.Rows(0), GrdUlim.Rows(1)}
                ugiu.Visible = rbt.Tag.ToString.Contains(ugiu.Tag.ToString)
            Next

        End If
    End Sub

    Private Sub RbtTipoProg5_CheckedChanged(sender As Object, e As EventArgs) Handles RbtTipoProg5.CheckedChanged

        Dim rbt = DirectCast(sender, RadioButton)

        If rbt.Checked Then
            Prog.TipoInterv = rbt.TabIndex
            ChkDetr.Visible = False
            pnlUlim.Visible = False

        End If
    End Sub

    Private Sub ChkDetr_VisibleChanged(sender As Object, e As EventArgs) Handles ChkDetr.VisibleChanged
        ' Hiding the checkbox also unchecks it, which clears Prog.Bdetr and hides the deduction
        ' row.
        If Not ((Prog.DestUsoIsPriv = 1 AndAlso Prog.TipoInterv > 1) And Prog.TipoInterv < 5) Then ChkDetr.Checked = 0
    End Sub
    Private Sub ChkDetr_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDetr.CheckedChanged
        Prog.Bdetr = ChkDetr.Checked
        GrdUlim.Rows(2).Visible = ChkDetr.Checked
    End Sub

    Private Sub RbtDest_CheckedChanged(sender As Object, e As EventArgs) Handles RbtDestPubb.CheckedChanged, RbtDestPriv.CheckedChanged
        Dim rbt = DirectCast(sender, RadioButton)

        If rbt.Checked Then
            Prog.DestUsoIsPriv = rbt.Tag
            ChkDetr.Visible = (Prog.DestUsoIsPriv = 1 AndAlso Prog.TipoInterv > 1) And Prog.TipoInterv < 5
            cboPeriodo.Items.Clear()
            ' Setting the index to -1 during the refill keeps the SelectedIndexChanged guard from
            ' saving a period or updating the grid.
            cboPeriodo.SelectedIndex = -1
            For Each per In Prog.PeriodoLim
                cboPeriodo.Items.Add(per)
            Next

            'solo per aggiornare labeli senza calcolare UTE
            cboPeriodo.SelectedIndex = Math.Min(Prog.AnnoLim, cboPeriodo.Items.Count - 1)
        End If
    End Sub

    Private Sub CboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        If cboPeriodo.SelectedIndex >= 0 Then
            Prog.AnnoLim = cboPeriodo.SelectedIndex

            AggiornaU()
        End If
    End Sub

    Private Sub AggiornaU()
        With GrdUlim
            If .Rows.Count = 0 Then Exit Sub
            ' Columns 0 to 2 are roofs, walls and floors, whose orientations are 0, 1 and -1.
            For i0 = 0 To 2
                Dim orient As Integer = {0, 1, -1}(i0)
                .Rows(0).Cells(i0).Value = Prog.Urif(orient)
                .Rows(1).Cells(i0).Value = Prog.Ulim(orient)
                .Rows(2).Cells(i0).Value = Prog.Udetr(orient)
            Next

            ' Clearing the current cell and selection leaves no cell highlighted after the values
            ' are rewritten.
            .CurrentCell = Nothing
            .ClearSelection()
        End With
    End Sub

    Private Sub GrdUlimUte_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdUlimUte.CellEndEdit
        ' A negative row index is the header row, so there is nothing to store.
        If e.RowIndex < 0 Then Exit Sub
        ' The grid has a single row, and each column index maps directly to an index in Prog.Uute.
        Prog.Uute(e.ColumnIndex) = ZenvozoUtil.Val(GrdUlimUte.Rows(0).Cells(e.ColumnIndex).Value.ToString)

    End Sub

End Class
