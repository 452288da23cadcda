' Lists a wall's layers in a grid and shows sustainability figures for the wall, using the
' ClsSostenib object in sost. On each activation the form takes sost from parete, rebuilds the
' grid, and then calls Carica. Carica leads to AggiornaU, and AggiornaU leads to Aggiorna. Each
' input control writes its value into sost and calls Aggiorna, so the labels are recalculated on
' every edit. The caller must assign parete before the form is first activated.
Imports it.zenvozo.base
Public Class FrmParSost
    ''' <summary>
    ''' Read without a check in Activated, so it must be set before the form is shown.
    ''' </summary>
    Public parete As ClsParetePan
    Dim sost As New ClsSostenib

#Region "Inizializzazione"
    Sub New()

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        Inizializza(Me)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        With CboCombust
            ' The items keep the order of ZenvozoStringhe.combustibili, so SelectedIndex is a
            ' position in that list and is stored as sost.IndCombust.
            For i = 0 To ZenvozoStringhe.combustibili.Count - 1
                .Items.Add(ZenvozoStringhe.combustibili(i).Item1)
            Next

        End With

    End Sub
#End Region
    Private Sub FrmParSost_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' Replaces the instance created at declaration, on every activation.
        sost = parete.Sostenib ' prendo gli elementi aggiuntivi

        With GrdStrati
            ' Clearing first keeps rows from piling up when the form is activated again, and makes
            ' row i match materiali(i).
            .Rows.Clear()

            ' scrivo gli strati
            For i = 0 To parete.materiali.Count - 1
                .Rows.Add()
                ScriviMat(i)
            Next

        End With

        Carica()

    End Sub

    Private Sub Carica()

        ' Te and GiorniRisc are overwritten from the climate data on each load, while Ti, Eta,
        ' fuel and hours come from sost. Setting the controls can fire their handlers, which call
        ' Aggiorna before AggiornaU has set U and DeltaR. The closing AggiornaU call leaves the
        ' labels consistent.
        sost.Te = Prog.Clima.TmeRisc
        LblTe.Text = sost.Te.ToString("0.#")
        TxtTi.Text = sost.Ti.ToString("0.#")

        sost.GiorniRisc = Prog.Clima.Drisc
        LblDrisc.Text = sost.GiorniRisc.ToString

        TxtEta.Text = sost.Eta.ToString
        ' Must be between -1 and the item count minus 1, or WinForms throws.
        CboCombust.SelectedIndex = sost.IndCombust


        ' A value outside NrOre's Minimum and Maximum throws ArgumentOutOfRangeException.
        NrOre.Value = sost.OreRisc

        AggiornaU()

    End Sub
    Public Sub AggiornaU()
        Dim Indice As Integer

        sost.U = parete.U

        ' attribuisco le aggiunte di strato 

        Dim DeltaR As Double = 0
        Dim Gwp As Double = 0
        ' Only layers with Bagg set count. For example, flagged layers with Res 0.5 and 1.25 give
        ' DeltaR = 1.75.
        For Indice = 0 To parete.materiali.Count - 1
            Dim m = parete.materiali(Indice)
            If m.DatiSost.Bagg Then

                DeltaR += m.Res
                ' Uses the same arguments as grid column 9 in ScriviMat, so the row values add up
                ' to the GWP total.
                Gwp += m.DatiSost.IndicatoreTot(0, m.Res, m.Spess)

            End If


        Next
        sost.DeltaR = DeltaR
        sost.GWP = Gwp
        Aggiorna()

    End Sub
    Public Sub Aggiorna()

        ' Runs before the labels are read, so they show sost after the recalculation.
        sost.CalcTempoRit()

        LblU.Text = sost.U.ToString("0.00")
        LblDeltaR.Text = sost.DeltaR.ToString("0.00")
        LblU0.Text = sost.U0.ToString("0.00")
        LblGwp.Text = sost.GWP.ToString("0.00")

        LblRispEnergia.Text = sost.RispEnergia.ToString("0.00")
        LblRispCO2.Text = sost.RispCO2.ToString("0.00")
        LblTempoRit.Text = sost.TempoRit.ToString("0.00")

    End Sub
    Private Sub ScriviMat(Index As Integer)

        Dim m As ClsMateriale

        m = parete.materiali(Index)
        With GrdStrati.Rows(Index)

            ' The 1-based layer number goes in the row header, and the grid handlers read it back
            ' to find the material.
            .HeaderCell.Value = (Index + 1).ToString
            Dim c = 0
            ' The column order is fixed: 0–6 are layer data, 7 is the Bagg checkbox, 8 is the
            ' declaration type and 9 is the indicator. The handlers depend on indices 7 and 10.
            .Cells(c).Value = m.cat : c += 1

            .Cells(c).Value = m.Descr : c += 1
            .Cells(c).Value = m.Spess : c += 1
            .Cells(c).Value = m.Rho : c += 1

            .Cells(c).Value = m.Lambda : c += 1
            .Cells(c).Value = m.MassaSup : c += 1

            .Cells(c).Value = m.Res : c += 1

            .Cells(c).Value = m.DatiSost.Bagg : c += 1

            ' The same tuple supplies text (Item1), colour (Item2) and font (Item3).
            .Cells(c).Value = ZenvozoRif.SetDinaVal(CInt(m.DatiSost.TipoUnitDich)).Item1
            .Cells(c).Style.ForeColor = ZenvozoRif.SetDinaVal(CInt(m.DatiSost.TipoUnitDich)).Item2
            .Cells(c).Style.Font = ZenvozoRif.SetDinaVal(CInt(m.DatiSost.TipoUnitDich)).Item3 : c += 1


            .Cells(c).Value = m.DatiSost.IndicatoreTot(0, m.Res, m.Spess) : c += 1

        End With


    End Sub
    Private Sub GrdStrati_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles GrdStrati.CurrentCellDirtyStateChanged
        ' Se è stato fatto un click su un checkbox, allora approvo la modifica

        If GrdStrati.CurrentCell.RowIndex >= 0 Then

            If GrdStrati.CurrentCell.ColumnIndex = 7 Then
                If GrdStrati.IsCurrentCellDirty Then
                    If GrdStrati.CurrentCell.ColumnIndex = 7 Then
                        ' A checkbox change stays pending until committed. Committing here puts
                        ' the new state into Cells(7).Value right away, without waiting for the
                        ' cell to lose focus.
                        GrdStrati.CommitEdit(DataGridViewDataErrorContexts.Commit)

                        ' modifico il dato
                        Dim riga = GrdStrati.CurrentCell.RowIndex
                        ' Header "3" gives Indice 3, which maps to materiali(2).
                        Dim Indice As Integer = GrdStrati.Rows(riga).HeaderCell.Value

                        parete.materiali(Indice - 1).DatiSost.Bagg = CBool(GrdStrati.Rows(riga).Cells(7).Value)
                        ' Reloads everything, so DeltaR and GWP include the toggled layer.
                        Carica()

                    End If
                End If
            End If
        End If


    End Sub

    Private Sub GrdStrati_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdStrati.CellClick

        If e.RowIndex >= 0 Then
            Dim Indice As Integer

            If e.ColumnIndex = 10 Then
                ' modifica condizione

                Indice = CType(GrdStrati.Rows(e.RowIndex).HeaderCell.Value, Integer) - 1

                ' The default form instance gets the material before opening as a modal dialog.
                ' After it closes, only this row is rewritten.
                FrmMatSost.mat = parete.materiali(Indice)

                FrmMatSost.ShowDialog()
                ScriviMat(Indice)
            End If

        End If
    End Sub


    Private Sub CboCombust_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboCombust.SelectedIndexChanged

        sost.IndCombust = CboCombust.SelectedIndex
        Aggiorna()

    End Sub

    Private Sub TxtTi_TextChanged(sender As Object, e As System.EventArgs) Handles TxtTi.TextChanged
        sost.Ti = ZenvozoUtil.Val(TxtTi.Text)
        Aggiorna()

    End Sub

    Private Sub TxtEta_TextChanged(sender As Object, e As System.EventArgs) Handles TxtEta.TextChanged
        sost.Eta = ZenvozoUtil.Val(TxtEta.Text)
        Aggiorna()
    End Sub


    Private Sub NrOre_ValueChanged(sender As Object, e As System.EventArgs) Handles NrOre.ValueChanged
        sost.OreRisc = NrOre.Value
        Aggiorna()
    End Sub

    Private Sub TxtEta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEta.KeyPress, TxtTi.KeyPress

        ' Every key typed in TxtEta or TxtTi passes through ZenvozoUtil.Reali, and its return
        ' value replaces the typed character.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
End Class
