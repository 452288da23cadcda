' Shows and edits the surface condensation check of one wall. Carica copies the inputs in
' parete.CondSup into the controls, and the event handlers write edited values back. Each change
' ends in Aggiorna, which runs parete.VerCondSup and redraws the 12-month grid, the critical-month
' labels and the comparison labels from the results. bLoading stays True until the first Activated
' event has run Carica, so most handlers ignore the control changes that loading makes; the Btr
' box, the default checkbox and the data-type radios have no such guard. parete must be set before
' the form is first activated.
Imports it.zenvozo.base

Public Class FrmFattTemp
    ''' <summary>
    ''' True only until the first activation ends; later activations reload with it False, so the
    ''' guarded TextChanged handlers then fire during Carica and write the same values back.
    ''' </summary>
    Private bLoading As Boolean = True
    Public parete As ClsParetePan   'Parete di cui verificare la condensazione superficiale

    ''' <summary>
    ''' Copies the stored inputs into the controls and picks the constant or month-varying air
    ''' change panel from Nconst, where 1 means constant. It ends with Aggiorna so the grid matches
    ''' the loaded data.
    ''' </summary>
    Private Sub Carica()
        With parete.CondSup

            chkBdefault.Checked = (.bDefault = 1)
            txtTempInt.Text = .Tint.ToString
            txtUmid.Text = .PhiI.ToString
            txtVolume.Text = .Vol.ToString
            txtProdVap.Text = .G.ToString
            txtRicAria.Text = .RicAria.ToString
            txtRicAria0.Text = .RicAria0.ToString
            txtRicAria1.Text = .RicAria1.ToString

            If .Nconst = 1 Then
                rbtNcost.Checked = True

            Else
                rbtNtemp.Checked = True
            End If
            pnlNcost.Visible = (.Nconst = 1)
            pnlNtemp.Visible = Not (.Nconst = 1)

            ' Every radio in fraDatiNoti needs a Tag convertible to Byte, and one must equal
            ' TipoCalcSup; otherwise CByte or First throws.
            fraDatiNoti.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.Tag) = .TipoCalcSup).First.Checked = True

            If .BsupI = 1 Or .BsupE = 1 Then
                grpAmbConf.Visible = True
                Dim s As Double
                s = .Btr
                ' TipoAmbNrisc is 1-based while the combo index is 0-based: type 1 selects item 0.
                cboAmbConf.SelectedIndex = .TipoAmbNrisc - 1
                txtBtr.Text = s.ToString

            Else
                grpAmbConf.Visible = False

            End If

            Aggiorna()

        End With
    End Sub

    ''' <summary>
    ''' Splits the grid width into eight parts, giving seven to columns 1–7 and the remainder to
    ''' column 0, and shares the height below the headers among rows 1–7. Example: width 800 gives
    ''' 100 per column, and column 0 gets 800 − 700 − 0.001, which rounds to 100 when stored as an
    ''' Integer width.
    ''' </summary>
    Private Sub RedimColumns()
        Dim i As Integer
        Dim larg As Integer
        With grdFattTemp
            larg = .ClientSize.Width / 8
            For i = 1 To 7
                .Columns(i).Width = larg
            Next i

            .Columns(0).Width = .ClientSize.Width - larg * 7 - 0.001
            larg = (.ClientSize.Height - .ColumnHeadersHeight) / 7
            For i = 1 To 7
                .Rows(i).Height = larg
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the check first, so every cell and label below reflects the current inputs.
    ''' PnlFrsi is hidden here and shown again only if some month is flagged.
    ''' </summary>
    Private Sub Aggiorna()
        Dim iCol As Integer
        Dim iRow As Integer
        Dim b As Byte
        parete.VerCondSup()
        PnlFrsi.Visible = False
        With grdFattTemp
            ' The CondSup arrays are indexed by month 1–12, while grid rows are 0–11: month 1 goes
            ' to row 0. Despite its name, iCol runs over rows here.
            For iCol = 1 To 12
                With .Rows(iCol - 1)
                    .Cells(0).Value = parete.CondSup.Te(iCol).ToString("0.0")
                    .Cells(1).Value = parete.CondSup.Pe(iCol).ToString("0.0")
                    ' Relative humidity is stored as a fraction and shown as a percentage: 0.65
                    ' becomes "65.0".
                    .Cells(2).Value = (parete.CondSup.URe(iCol) * 100).ToString("0.0")
                    .Cells(3).Value = parete.CondSup.Ti(iCol).ToString("0.0")
                    .Cells(4).Value = parete.CondSup.Pi(iCol).ToString("0.0")
                    .Cells(5).Value = (parete.CondSup.URi(iCol) * 100).ToString("0.0")
                    .Cells(6).Value = parete.CondSup.Psat80(iCol).ToString("0.0")
                    .Cells(7).Value = parete.CondSup.TsupMin80(iCol).ToString("0.0")
                    .Cells(8).Value = parete.CondSup.TsupMin100(iCol).ToString("0.0")
                    ' Factors outside the open range −1000 to 1000 are shown as "-" instead of a
                    ' number.
                    If parete.CondSup.FattTemp80(iCol) > -1000 And parete.CondSup.FattTemp80(iCol) < 1000 Then
                        .Cells(9).Value = parete.CondSup.FattTemp80(iCol).ToString("0.000")
                        ' A factor of 1 or more is drawn red with a trailing "*", for example
                        ' 1.050 becomes "1.050*". Below 1 the text stays plain, for example
                        ' "0.912".
                        If parete.CondSup.FattTemp80(iCol) >= 1 Then
                            .Cells(9).Style.ForeColor = Color.Red
                            .Cells(9).Value = .Cells(9).Value.ToString & "*"
                            PnlFrsi.Visible = True


                        Else
                            ' The cell style persists between recalculations, so a cell flagged
                            ' earlier must be set back to black.
                            .Cells(9).Style.ForeColor = Color.Black

                        End If

                    Else
                        .Cells(9).Value = "-"
                    End If
                    If parete.CondSup.FattTemp100(iCol) > -1000 And parete.CondSup.FattTemp100(iCol) < 1000 Then
                        .Cells(10).Value = parete.CondSup.FattTemp100(iCol).ToString("0.000")
                        If parete.CondSup.FattTemp100(iCol) >= 1 Then
                            .Cells(10).Style.ForeColor = Color.Red
                            .Cells(10).Value = .Cells(10).Value.ToString & "*"
                            PnlFrsi.Visible = True

                        Else
                            .Cells(10).Style.ForeColor = Color.Black

                        End If
                    Else
                        .Cells(10).Value = "-"

                    End If
                End With
            Next iCol

            ' For each column, all rows are reset to the base colour before the critical months
            ' are painted. The 80 month is painted last, so when both indices name the same month
            ' that row ends yellow.
            For iCol = 0 To 10

                For iRow = 0 To 11
                    grdFattTemp.Rows(iRow).Cells(iCol).Style.BackColor = applCol.ColSfondo
                Next iRow
                'Evidenzio il mese critico
                If parete.CondSup.IndMese100 > 0 Then grdFattTemp.Rows(parete.CondSup.IndMese100 - 1).Cells(iCol).Style.BackColor = Color.LemonChiffon
                If parete.CondSup.IndMese80 > 0 Then grdFattTemp.Rows(parete.CondSup.IndMese80 - 1).Cells(iCol).Style.BackColor = Color.Yellow

            Next iCol

            .CurrentCell = Nothing

        End With

        ' The labels below and the grid above are both filled after VerCondSup.
        lblMese100.Text = ZenvozoUtil.Mese(parete.CondSup.IndMese100)
        lblMese80.Text = ZenvozoUtil.Mese(parete.CondSup.IndMese80)
        ' An index of 0 means no critical month, so the minimum resistance is shown as "---", as
        ' it is for a negative value.
        If parete.CondSup.ResMin100 < 0 Or parete.CondSup.IndMese100 = 0 Then
            lblRmin100.Text = "---"
        Else
            lblRmin100.Text = parete.CondSup.ResMin100.ToString("#0.000")
        End If
        If parete.CondSup.ResMin80 < 0 Or parete.CondSup.IndMese80 = 0 Then
            lblRmin80.Text = "---"
        Else
            lblRmin80.Text = parete.CondSup.ResMin80.ToString("#0.000")
        End If

        lblR.Text = (1 / parete.U).ToString("#0.000")
        lblConfr2Rmin100.Visible = (parete.BsupI = 0 And parete.BsupE = 1)

        ' b is 1 when BcondSup is False, as in the report's "Verifica limite" row. The label takes
        ' the symbol from Item1 and the colour from Item2.
        b = Convert.ToByte(Not parete.BcondSup) 'La condizione Rsi min per rischio condensazione supreriale è indipendente da orientamento nord
        lblConfr1Rmin100.Text = SetComparisonResult(b).Item1
        lblConfr1Rmin100.ForeColor = SetComparisonResult(b).Item2

        ' b is 1 when BmuffaSup is 0; this label uses the same symbol and colour lookup as the one
        ' above.
        b = Convert.ToByte(parete.BmuffaSup = 0)
        lblConfrRmin80.Text = SetComparisonResult(b).Item1
        lblConfrRmin80.ForeColor = SetComparisonResult(b).Item2
    End Sub

    ''' <summary>
    ''' Runs on every activation, not only the first, so the controls are reloaded from parete each
    ''' time the form regains focus.
    ''' </summary>
    Private Sub FrmFattTemp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        parete.BsupE = parete.BsupE
        parete.BsupI = parete.BsupI

        Carica()

        bLoading = False

    End Sub

    ''' <summary>
    ''' Checking rbtDati0 first sets TipoCalcSup to 0 and selects the class radio matching IndClass.
    ''' Checking rbtClasse3 afterwards sets the class from its own Tag.
    ''' </summary>
    Private Sub CmdStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStandard.Click
        rbtDati0.Checked = True
        rbtClasse3.Checked = True
    End Sub

    ''' <summary>
    ''' Fires for both the radio losing and the radio gaining the check; only the checked one acts.
    ''' It shows the matching input frame and stores 0, 1 or 2 in TipoCalcSup.
    ''' </summary>
    Private Sub RbtDati_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtDati1.CheckedChanged, rbtDati0.CheckedChanged, rbtDati2.CheckedChanged
        With DirectCast(sender, RadioButton)
            If .Checked Then
                fraConcVap.Visible = .Name = rbtDati0.Name
                fraCostanti.Visible = .Name = rbtDati1.Name
                fraProdVap.Visible = .Name = rbtDati2.Name

                If .Name = rbtDati1.Name Then
                    parete.CondSup.TipoCalcSup = 1
                    parete.CondSup.Tint = Val(ZenvozoUtil.VirgPunto(txtTempInt.Text))
                ElseIf .Name = rbtDati0.Name Then
                    parete.CondSup.TipoCalcSup = 0
                    ' Checking the class radio fires RbtClasse_CheckedChanged when the selection
                    ' changes, which stores IndClass again and recalculates.
                    fraConcVap.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.Tag) = parete.CondSup.IndClass).First.Checked = True

                Else
                    parete.CondSup.TipoCalcSup = 2

                End If
                'Aggiorna "TempInt"
                With grdFattTemp
                    For i = 1 To 3
                        If Prog.Clima.Risc(i + 9) > 0 Then
                            Dim t As Double
                            t = parete.CondSup.Ti(i + 9)
                            .Rows(i).Cells(2).Value = t.ToString("0.00")

                        End If
                    Next i

                    For i = 4 To 7
                        If Prog.Clima.Risc(i - 3) > 0 Then
                            Dim t As Double
                            t = parete.CondSup.Ti(i - 3)
                            .Rows(i).Cells(2).Value = t.ToString("0.00")

                        End If
                    Next i

                End With

                Aggiorna()

            End If

        End With

    End Sub

    'Le due opzioni A e B (CheckChanged) sono in comune
    Private Sub OptRicAria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNcost.CheckedChanged, rbtNtemp.CheckedChanged
        If Not bLoading Then
            With DirectCast(sender, RadioButton)
                If .Checked Then
                    Dim bCost As Boolean
                    bCost = (.Name = rbtNcost.Name)
                    pnlNcost.Visible = bCost
                    pnlNtemp.Visible = Not bCost
                    ' Convert.ToByte gives 1 for the constant option and 0 otherwise, matching the
                    ' Nconst = 1 test in Carica.
                    parete.CondSup.Nconst = Convert.ToByte(bCost)
                    Aggiorna()

                End If

            End With

        End If

    End Sub

    Private Sub RbtClasse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtClasse5.CheckedChanged, rbtClasse4.CheckedChanged, rbtClasse3.CheckedChanged, rbtClasse2.CheckedChanged, rbtClasse1.CheckedChanged
        If Not bLoading Then
            With DirectCast(sender, RadioButton)
                If .Checked Then
                    ' Each class radio's Tag holds its class number as text convertible to Byte.
                    parete.CondSup.IndClass = CByte(.Tag)
                    Aggiorna()
                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Each keystroke in the seven numeric boxes is replaced by the character Reali returns for it
    ''' before the box receives it.
    ''' </summary>
    Private Sub TxtVolume_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUmid.KeyPress, txtTempInt.KeyPress, txtVolume.KeyPress, txtRicAria.KeyPress, txtRicAria1.KeyPress, txtRicAria0.KeyPress, txtProdVap.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    Private Sub TxtVolume_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolume.TextChanged
        If Not bLoading Then
            With parete.CondSup
                ' Val reads only the leading number of the text, with a period as decimal
                ' separator, and returns 0 for empty or non-numeric text: "21.5abc" gives 21.5.
                .Vol = Val(ZenvozoUtil.VirgPunto(txtVolume.Text))
                Aggiorna()
            End With

        End If

    End Sub

    Private Sub TxtUmid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUmid.TextChanged
        If Not bLoading Then
            With parete.CondSup
                .PhiI = Val(ZenvozoUtil.VirgPunto(txtUmid.Text))
                Aggiorna()
            End With

        End If

    End Sub

    Private Sub TxtTempInt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempInt.TextChanged
        If Not bLoading Then
            With parete.CondSup
                .Tint = Val(ZenvozoUtil.VirgPunto(txtTempInt.Text))
                'Aggiorna "TempInt"
                With grdFattTemp
                    For i = 1 To 3
                        If Prog.Clima.Risc(i + 9) > 0 Then
                            Dim t As Double
                            t = parete.CondSup.Ti(i + 9)
                            .Rows(i).Cells(2).Value = t.ToString("0.00")

                        End If
                    Next i

                    For i = 4 To 7
                        If Prog.Clima.Risc(i - 3) > 0 Then
                            Dim t As Double
                            t = parete.CondSup.Ti(i - 3)
                            .Rows(i).Cells(2).Value = t.ToString("0.00")

                        End If
                    Next i

                End With

                Aggiorna()

            End With

        End If

    End Sub

    ''' <summary>
    ''' The box's Tag chooses the field: "cost", "0" or "1". Any other Tag changes nothing but still
    ''' recalculates, and a missing Tag makes .Tag.ToString throw.
    ''' </summary>
    Private Sub TxtRicAria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria.TextChanged, txtRicAria1.TextChanged, txtRicAria0.TextChanged
        If Not bLoading Then
            With DirectCast(sender, TextBox)
                Select Case .Tag.ToString
                    Case "cost"
                        parete.CondSup.RicAria = Val(ZenvozoUtil.VirgPunto(txtRicAria.Text))

                    Case "0"
                        parete.CondSup.RicAria0 = Val(ZenvozoUtil.VirgPunto(txtRicAria0.Text))

                    Case "1"
                        parete.CondSup.RicAria1 = Val(ZenvozoUtil.VirgPunto(txtRicAria1.Text))

                End Select

                Aggiorna()
            End With

        End If

    End Sub

    Private Sub TxtProdVap_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProdVap.TextChanged
        If Not bLoading Then
            With parete.CondSup
                .G = Val(ZenvozoUtil.VirgPunto(txtProdVap.Text))
                Aggiorna()

            End With

        End If

    End Sub

    ''' <summary>
    ''' MesiGrd and the colour settings run after InitializeComponent, which must create the grid
    ''' and labels first.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        MdiParent = FrmMainPan
        ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)
        Size = FrmMainPan.MisuraInt

        PnlFrsi.BackColor = System.Drawing.Color.Red
        LblFrsi1.BackColor = System.Drawing.Color.White
        LblFrsi1.ForeColor = System.Drawing.Color.Red
        LblVerif.ForeColor = System.Drawing.Color.Green
        LblNVerif.ForeColor = System.Drawing.Color.Red
        LblBreak.ForeColor = Color.Purple
        lblConfr2Rmin100.ForeColor = Color.Purple
        ZenvozoForm.MesiGrd(grdFattTemp, 0)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Not guarded by bLoading, so setting chkBdefault.Checked in Carica also runs this handler
    ''' whenever the value changes.
    ''' </summary>
    Private Sub ChkBdefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBdefault.CheckedChanged
        If chkBdefault.Checked Then
            parete.CondSup.bDefault = 1
            Dim BsupI As Byte
            Dim BsupE As Byte
            Dim Orient As Integer
            BsupI = parete.BsupI
            BsupE = parete.BsupE
            Orient = parete.Orient

            ' bDefault = 1 was set on the old CondSup; the new one takes all its values, bDefault
            ' included, from the clone. BsupI, BsupE and Orient are read before the swap and
            ' written back after it, so the wall keeps its own values.
            parete.CondSup = Prog.CondInt.Clone
            parete.BsupI = BsupI
            parete.BsupE = BsupE
            parete.Orient = Orient
            Carica()

            ' While defaults are in use, the input frames are locked. Unchecking unlocks them but
            ' keeps the cloned values.
            fraDatiNoti.Enabled = False
            fraConcVap.Enabled = False
            fraProdVap.Enabled = False
            fraCostanti.Enabled = False

        Else
            parete.CondSup.bDefault = 0
            fraDatiNoti.Enabled = True
            fraConcVap.Enabled = True
            fraProdVap.Enabled = True
            fraCostanti.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' An index of −1 (no selection) is ignored. Writing txtBtr fires TxtBtr_TextChanged, which
    ''' recalculates once before the Aggiorna below runs again.
    ''' </summary>
    Private Sub CboAmbConf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAmbConf.SelectedIndexChanged
        If cboAmbConf.SelectedIndex >= 0 Then
            parete.CondSup.TipoAmbNrisc = cboAmbConf.SelectedIndex + 1
            txtBtr.Text = parete.CondSup.Btr.ToString
            Aggiorna()

        End If

    End Sub

    ''' <summary>
    ''' Has no bLoading guard, so it also runs while Carica fills txtBtr.
    ''' </summary>
    Private Sub TxtBtr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBtr.TextChanged
        parete.CondSup.Btr = Val(ZenvozoUtil.VirgPunto(txtBtr.Text))
        Aggiorna()
    End Sub
End Class
