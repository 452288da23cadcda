' Edits the properties of a shared ClsCarDina object through one form with two modes, chosen by
' radio buttons whose Tag is stored in CarDina.Bdina: a calculated mode that reads text boxes into
' CarDina and redraws three charts, and a measured mode that edits point tables. In measured mode
' the fields X and V are working copies of the one table picked by TipoDato. ScaricaDati writes
' them back into CarDina before the table changes and when OK is pressed. CaricaDati then fills
' the grid and chart from the new table. Carica runs on every activation, so the controls are
' rebuilt from CarDina each time the form regains focus.
Imports it.zenvozo.base

Public Class FrmCarDinaMat

    Public CarDina As New ClsCarDina
    ''' <summary>
    ''' Selected measured table: 1 to 6 or 10, matching the Case branches of CaricaDati and
    ''' ScaricaDati; 0 means no table has been chosen yet.
    ''' </summary>
    Dim TipoDato As Integer
    ''' <summary>
    ''' X and V are parallel arrays, where index i is grid row i and chart point i; each edit must
    ''' keep them the same length.
    ''' </summary>
    Dim X() As Double
    Dim V() As Double
    Sub New()
        'Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        Prog.ColForm(Me)
    End Sub
    Private Sub BtnAnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnn.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub TxtLambdaD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLambdaD.TextChanged
        ' Fields handled on both KeyUp and TextChanged (W100, UrRif, Wrif, Fw) redraw only on
        ' KeyUp, while TextChanged keeps CarDina in step when code sets the text.
        CarDina.LambdaD = ZenvozoUtil.Val(txtLambdaD.Text)
        lblLambdaP.Text = CarDina.LambdaP.ToString("0.####")
        Disegna()
    End Sub

    Private Sub TxtFt_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFt.KeyUp
        CarDina.Ft = ZenvozoUtil.Val(txtFt.Text)
        lblLambdaP.Text = CarDina.LambdaP.ToString("0.####")
        Disegna()
    End Sub

    Private Sub CboMat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMat.SelectedIndexChanged
        ' The combo index starts at 0 and Tipo at 1. After assigning Tipo, the boxes are refilled
        ' from CarDina, and their TextChanged handlers write the values back.
        CarDina.Tipo = cboMat.SelectedIndex + 1
        txtFt.Text = CarDina.Ft.ToString
        lblW50.Text = CarDina.W50.ToString("0.000")
        lblW80.Text = CarDina.W80.ToString("0.000")
        txtW100.Text = CarDina.W100.ToString
        ' UrRif is held as a fraction and shown as a percent: 0.8 is shown as "80", and
        ' TxtUrRif_TextChanged divides it by 100 again.
        txtUrRif.Text = (CarDina.UrRif * 100).ToString
        txtWrif.Text = CarDina.Wrif.ToString
        ' TipoUM 1 selects mass units; any other value selects volume units.
        Dim unit = If((CarDina.TipoUM = 1), "kg/kg", "m³/m³")
        lblUmis100.Text = unit
        lblUmis50.Text = unit
        lblUmis80.Text = unit
        lblUmisRif.Text = unit
        txtFw.Text = CarDina.Fw.ToString
        Disegna()

        lblLambdaP.Text = CarDina.LambdaP.ToString("0.0000")
    End Sub
    Private Sub TxtT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTprog.TextChanged
        CarDina.Tprog = ZenvozoUtil.Val(txtTprog.Text)
        lblLambdaP.Text = CarDina.LambdaP.ToString("0.####")
        Disegna()
    End Sub
    Private Sub BtnIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIns.Click

        ScaricaDati()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub FrmCarDinaMat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Carica()
    End Sub

    Private Sub Carica()
        ' Checking the radio button whose Tag equals Bdina fires RbtDati_CheckedChanged, which
        ' shows the matching panel.
        Dim rbt = Me.GrpBdina.Controls.OfType(Of RadioButton).FirstOrDefault(Function(x) CByte(x.Tag) = CarDina.Bdina)
        If rbt IsNot Nothing Then rbt.Checked = True
        If CarDina.Bdina = 1 Then
            ' Values are cached before the combo index is set, because its handler assigns Tipo
            ' and reloads the boxes from CarDina; the cached values are then written back. Ft and
            ' UrProg are restored directly, since txtFt has no TextChanged handler and txtUrProg
            ' is not set here.
            Dim Ft = CarDina.Ft
            Dim Fw = CarDina.Fw
            Dim W100 = CarDina.W100
            Dim Wrif = CarDina.Wrif
            Dim UrRif = CarDina.UrRif
            Dim UrProg = CarDina.UrProg

            Me.cboMat.SelectedIndex = CarDina.Tipo - 1
            Me.txtFt.Text = Ft.ToString
            CarDina.Ft = Ft
            Me.txtFw.Text = Fw.ToString
            Me.txtUrRif.Text = (UrRif * 100).ToString
            Me.txtW100.Text = W100.ToString
            Me.txtWrif.Text = Wrif.ToString
            CarDina.UrProg = UrProg
            ' Setting this text fires TxtLambdaD_TextChanged, which stores LambdaD again and
            ' redraws.
            Me.txtLambdaD.Text = CarDina.LambdaD.ToString("0.####")
        Else
            ' Flushing and reloading makes the grid and chart match the current table each time
            ' the form is activated.
            ScaricaDati()
            CaricaDati()
        End If
    End Sub

    Private Sub TxtW100_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtW100.KeyUp
        CarDina.W100 = ZenvozoUtil.Val(txtW100.Text)
        Disegna()
    End Sub
    Private Sub Disegna()
        CarDina.DisegnaTLam(chartT)
        CarDina.DisegnaUrW(chartUR)
        CarDina.DisegnaWLam(chartW)
    End Sub
    Private Sub TxtW100_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtW100.TextChanged
        CarDina.W100 = ZenvozoUtil.Val(txtW100.Text)
    End Sub

    Private Sub TxtUrRif_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUrRif.KeyUp
        CarDina.UrRif = ZenvozoUtil.Val(txtUrRif.Text) / 100
        Disegna()
    End Sub
    Private Sub TxtUrRif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUrRif.TextChanged
        CarDina.UrRif = ZenvozoUtil.Val(txtUrRif.Text) / 100
    End Sub


    Private Sub TxtWrif_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWrif.KeyUp
        CarDina.Wrif = ZenvozoUtil.Val(txtWrif.Text)
        Disegna()
    End Sub
    Private Sub TxtFw_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFw.KeyUp
        CarDina.Fw = ZenvozoUtil.Val(txtFw.Text)
        lblLambdaP.Text = CarDina.LambdaP.ToString("0.####")
        Disegna()
    End Sub
    Private Sub TxtUrProg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUrProg.TextChanged
        ' Assigning "100" re-enters this handler once with an allowed value. For example, typing
        ' 150 leaves UrProg at 1.0.
        If ZenvozoUtil.Val(txtUrProg.Text) > 100 Then txtUrProg.Text = "100"
        CarDina.UrProg = ZenvozoUtil.Val(txtUrProg.Text) / 100
        lblLambdaP.Text = CarDina.LambdaP.ToString("0.####")
        Disegna()
    End Sub
    Private Sub TxtWrif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWrif.TextChanged
        CarDina.Wrif = ZenvozoUtil.Val(txtWrif.Text)
    End Sub
    Private Sub TxtFw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFw.TextChanged
        CarDina.Fw = ZenvozoUtil.Val(txtFw.Text)
    End Sub

    Private Sub RbtTipoDato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtTipoDato1.CheckedChanged, RbtTipoDato2.CheckedChanged, RbtTipoDato3.CheckedChanged, _
                                                                                                              RbtTipoDato4.CheckedChanged, RbtTipoDato5.CheckedChanged, RbtTipoDato6.CheckedChanged, RbtTipoDato10.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' Edits to the previous table are saved before TipoDato changes; otherwise they would
            ' be lost when X and V are reassigned.
            ScaricaDati()
            TipoDato = rbt.Tag
            CaricaDati()
        End If
    End Sub

    Private Sub CaricaDati()

        ' The grid is cleared first, so a table with no points leaves it empty.
        GrdDati.Rows.Clear()

        Select Case TipoDato
            Case 1
                X = CarDina.Wmis.X
                V = CarDina.Wmis.Vx
                GrdDati.Columns(0).HeaderCell.Value = "UR [%]"
                GrdDati.Columns(1).HeaderCell.Value = "W [kg/m³]"
            Case 2
                X = CarDina.Dws.X
                V = CarDina.Dws.Vx
                GrdDati.Columns(0).HeaderCell.Value = "W [kg/m³]"
                GrdDati.Columns(1).HeaderCell.Value = "Dws [m²/s]"
            Case 3
                X = CarDina.Dww.X
                V = CarDina.Dww.Vx
                GrdDati.Columns(0).HeaderCell.Value = "W [kg/m³]"
                GrdDati.Columns(1).HeaderCell.Value = "Dww [m²/s]"
            Case 4
                X = CarDina.MuMis.X
                V = CarDina.MuMis.Vx
                GrdDati.Columns(0).HeaderCell.Value = "UR [%]"
                GrdDati.Columns(1).HeaderCell.Value = "μ [-]"
            Case 5
                X = CarDina.LambdaMis.X
                V = CarDina.LambdaMis.Vx
                GrdDati.Columns(0).HeaderCell.Value = "T [°C]"
                GrdDati.Columns(1).HeaderCell.Value = "λ [W/mK]"
            Case 6
                ' Cases 5 and 6 both edit LambdaMis: X/Vx against temperature, and Y/Vy against W.
                X = CarDina.LambdaMis.Y
                V = CarDina.LambdaMis.Vy
                GrdDati.Columns(0).HeaderCell.Value = "W [kg/m³]"
                GrdDati.Columns(1).HeaderCell.Value = "λ [W/mK]"
            Case 10
                X = CarDina.Sd.X
                V = CarDina.Sd.Vx
                GrdDati.Columns(0).HeaderCell.Value = "UR [%]"
                GrdDati.Columns(1).HeaderCell.Value = "S_D [m]"
            Case Else
                GrdDati.Columns(0).HeaderCell.Value = ""
                GrdDati.Columns(1).HeaderCell.Value = ""
                ' With no table selected, X and V keep their previous arrays and the chart is not
                ' redrawn.
                Exit Sub
        End Select

        If X Is Nothing OrElse X.Length = 0 Then
            DisegnaMis()
            Exit Sub
        End If

        ' Rows are created in one call; ScriviDato takes a 1-based index and writes grid row
        ' Index-1.
        GrdDati.Rows.Add(X.Length)
        For I = 1 To X.Length
            ScriviDato(I)
        Next
        GrdDati.CurrentCell = Nothing

        ' Disegna il grafico della misura
        DisegnaMis()
    End Sub

    Private Sub ScaricaDati()
        Select Case TipoDato
            Case 1
                CarDina.Wmis.X = X
                CarDina.Wmis.Vx = V
            Case 2
                CarDina.Dws.X = X
                CarDina.Dws.Vx = V
            Case 3
                CarDina.Dww.X = X
                CarDina.Dww.Vx = V
            Case 4
                CarDina.MuMis.X = X
                CarDina.MuMis.Vx = V
            Case 5
                CarDina.LambdaMis.X = X
                CarDina.LambdaMis.Vx = V
            Case 6
                CarDina.LambdaMis.Y = X
                CarDina.LambdaMis.Vy = V
            Case 10
                CarDina.Sd.X = X
                CarDina.Sd.Vx = V
        End Select

        ' For the two λ tables, LambdaP is shown as LambdaMis evaluated at Tprog and at Wmis taken
        ' at UrRif as a percent (UrRif 0.5 gives 50). Setting txtLambdaD also stores VxRif in
        ' LambdaD through its TextChanged handler.
        If TipoDato = 5 Or TipoDato = 6 Then
            lblLambdaP.Text = CarDina.LambdaMis.V(CarDina.Tprog, CarDina.Wmis.V(CarDina.UrRif * 100)).ToString("0.####")
            txtLambdaD.Text = CarDina.LambdaMis.VxRif.ToString("0.####")
        End If

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If TipoDato = 0 Then
            MessageBox.Show("Seleziona la funzione")
            Exit Sub
        End If

        Dim OldLen As Integer = 0
        ' When X has never been set, reading Length throws, and OldLen stays 0.
        Try
            OldLen = X.Length
        Catch
        End Try

        ' ReDim's bound is the last index, so X grows from OldLen to OldLen+1 elements. For
        ' example, 3 points become 4, with a new point (0, 0) at index 3 shown as row 4. The chart
        ' is redrawn only after a cell edit.
        ReDim Preserve X(OldLen)
        ReDim Preserve V(OldLen)

        ScriviDato(OldLen + 1)
    End Sub

    Private Sub ScriviDato(ByVal Index As Integer)
        If Index > GrdDati.Rows.Count Then GrdDati.Rows.Add(Index - GrdDati.Rows.Count)
        With GrdDati.Rows(Index - 1)
            .HeaderCell.Value = Index.ToString
            .Cells(0).Value = X(Index - 1)
            .Cells(1).Value = V(Index - 1)
            ' The "-" in the third column is the delete marker that GrdDati_CellClick reacts to.
            .Cells(2).Value = "-"
        End With
    End Sub

    Private Sub GrdDati_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdDati.CellClick
        ' Only clicks in the third column, the "-" column, delete a point; header clicks (row -1)
        ' and data columns are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 2 Then Exit Sub

        If MessageBox.Show(String.Format("Eliminare il valore {0}?", e.RowIndex + 1), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' Aggiusta le array
        Dim OldLen As Integer = X.Length
        ' Later points shift down one place and their rows are rewritten. For example, deleting
        ' row index 1 of 4 copies index 2 to 1 and 3 to 2. Deleting the last point runs no
        ' iterations.
        For I = e.RowIndex To OldLen - 2
            X(I) = X(I + 1)
            V(I) = V(I + 1)
            ScriviDato(I + 1)
        Next
        ' A bound of OldLen-2 leaves OldLen-1 elements; deleting the only point gives a
        ' zero-length array.
        ReDim Preserve X(OldLen - 2)
        ReDim Preserve V(OldLen - 2)

        ' After the shift the last grid row is a duplicate, so it is removed.
        GrdDati.Rows.RemoveAt(GrdDati.Rows.Count - 1)


        ' Disegna il grafico della misura
        DisegnaMis()
    End Sub

    Private Sub GrdDati_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdDati.CellEndEdit
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        If e.ColumnIndex < 2 Then
            Dim Cell = GrdDati.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim CellVal = Cell.Value
            ' The cell value passes through ZenvozoForm.ValCella and is written back to the cell
            ' before it is parsed into the arrays.
            ZenvozoForm.ValCella(CellVal, 0, -1, 0)
            Cell.Value = CellVal
        End If

        ' The grid row index is the array index, so the edited column updates either X or V at
        ' that position.
        Select Case e.ColumnIndex
            Case 0
                X(e.RowIndex) = ZenvozoUtil.Val(GrdDati.Rows(e.RowIndex).Cells(0).Value.ToString)
            Case 1
                V(e.RowIndex) = ZenvozoUtil.Val(GrdDati.Rows(e.RowIndex).Cells(1).Value.ToString)
        End Select

        ' Disegna il grafico della misura
        DisegnaMis()
    End Sub

    Private Sub RbtDati_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtDatiCalc.CheckedChanged, RbtDatMis.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            CarDina.Bdina = rbt.Tag
            PnlCalc.Visible = False
            PnlMis.Visible = False
            ' Tag 2 shows the measured panel. LambdaD becomes read-only there, because ScaricaDati
            ' fills it from LambdaMis.
            If CInt(rbt.Tag) = 2 Then
                PnlMis.Visible = True
                txtLambdaD.ReadOnly = True
            Else
                PnlCalc.Visible = True
                txtLambdaD.ReadOnly = False
            End If
        End If

    End Sub

    Private Sub DisegnaMis()
        ChrMis.Series(0).Points.Clear()
        If X Is Nothing OrElse X.Length = 0 Then Exit Sub

        For I = 0 To X.Length - 1
            Dim p As New DataVisualization.Charting.DataPoint
            p.SetValueXY(X(I), V(I))
            ChrMis.Series(0).Points.Add(p)
        Next

        ChrMis.ChartAreas(0).AxisX.Minimum = X.Min
        ChrMis.ChartAreas(0).AxisX.Maximum = X.Max
        ' The X axis spans the data, with five equal intervals. For example, X from 0 to 100 gives
        ' an interval of 20.
        ChrMis.ChartAreas(0).AxisX.Interval = (X.Max - X.Min) / 5
    End Sub

End Class
