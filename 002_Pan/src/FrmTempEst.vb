Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Sfasamento e attenuazione (UNI EN ISO 13786) con la temperatura superficiale esterna calcolata
''' ora per ora (ClsTempEst): esposizione, finitura esterna, risultati e grafico del periodo scelto.
''' </summary>
Public Class FrmTempEst
    Inherits Form

    ''' <summary>Parete analizzata: va impostata prima di mostrare la pagina.</summary>
    Public parete As ClsParetePan
    ''' <summary>
    ''' Created in Load from parete, so parete must be set before the form is shown. Every control
    ''' on the page reads and writes this object through Imposta.
    ''' </summary>
    Private tempEst As ClsTempEst
    Private chrTemp As New Chart With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Item i is orientation i + 1 (1..8, from Sorient), so SelectedIndex and tempEst.Orient differ
    ''' by one.
    ''' </summary>
    Private ReadOnly cboOrient As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Private ReadOnly txtAlpha As New TextBox With {.Width = 50}
    Private ReadOnly txtEps As New TextBox With {.Width = 50}
    Private ReadOnly chkPig As New CheckBox With {.Text = "Pigmento riflettente", .AutoSize = True}
    Private ReadOnly chkIrr As New CheckBox With {.Text = "Superficie irraggiata", .AutoSize = True}
    ''' <summary>Spuntata: il periodo scelto dell'anno orario (BclimaAnno = 1); altrimenti il giorno di progetto.</summary>
    Private ReadOnly chkPeriodo As New CheckBox With {.Text = "Periodo dal", .AutoSize = True}
    ''' <summary>
    ''' The default range is a week in July. The dates are used only when the period box is ticked.
    ''' </summary>
    Private ReadOnly dtpIni As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 110, .Value = New Date(2015, 7, 15)}
    Private ReadOnly dtpFin As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 110, .Value = New Date(2015, 7, 21)}
    Friend ReadOnly lblRis As New Label With {.AutoSize = True, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}

    Sub New()
        Inizializza(Me)
        Text = "Sfasamento e attenuazione"
        ' Orientations -2..0 (internal, floor and horizontal) are left out of the list.
        For o As Integer = 1 To 8
            cboOrient.Items.Add(ZenvozoStringhe.Sorient(o).Item1)
        Next
        Dim btnColore As New Button With {.Text = "Colore...", .AutoSize = True}
        Dim btnDisegna As New Button With {.Text = "Aggiorna grafico", .AutoSize = True}
        Dim dati As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        dati.Controls.AddRange({New Label With {.Text = "Esposizione", .AutoSize = True}, cboOrient, btnColore,
                                New Label With {.Text = "α", .AutoSize = True}, txtAlpha, New Label With {.Text = "ε", .AutoSize = True}, txtEps,
                                chkPig, chkIrr, chkPeriodo, dtpIni,
                                New Label With {.Text = "al", .AutoSize = True}, dtpFin, btnDisegna})
        Controls.Add(chrTemp)
        Dim ris As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        ris.Controls.Add(lblRis)
        Controls.Add(ris)
        Controls.Add(dati)
        ' The handlers listen to SelectionChangeCommitted, Click and Validated, which come from
        ' the user. Imposta can then set the same controls in code without starting another
        ' update.
        AddHandler cboOrient.SelectionChangeCommitted, Sub() Imposta(Sub() tempEst.Orient = cboOrient.SelectedIndex + 1)
        AddHandler txtAlpha.Validated, Sub() Imposta(Sub() tempEst.Alpha = ZenvozoUtil.Val(txtAlpha.Text))
        AddHandler txtEps.Validated, Sub() Imposta(Sub() tempEst.Eps = ZenvozoUtil.Val(txtEps.Text))
        AddHandler chkPig.Click, Sub() Imposta(Sub() tempEst.Bpig = If(chkPig.Checked, CByte(1), CByte(0)))
        AddHandler chkIrr.Click, Sub() Imposta(Sub() tempEst.Birr = chkIrr.Checked)
        AddHandler chkPeriodo.Click, Sub() Imposta(Sub() tempEst.BclimaAnno = If(chkPeriodo.Checked, CByte(1), CByte(0)))
        ' An empty change: the button only redraws the chart with the dates now chosen.
        AddHandler btnDisegna.Click, Sub() Imposta(Sub() Return)
        AddHandler btnColore.Click, AddressOf ScegliColore
    End Sub

    Private Sub FrmTempEst_Load(sender As Object, e As EventArgs) Handles Me.Load
        tempEst = New ClsTempEst(parete)
        Imposta(Sub() Return)
    End Sub

    ''' <summary>Applica una modifica, poi riscrive dati, risultati e grafico.</summary>
    Private Sub Imposta(modifica As Action)
        modifica()
        ' An orientation of 0 or below has no entry in the list and is shown as the first item.
        cboOrient.SelectedIndex = Math.Max(0, tempEst.Orient - 1)
        txtAlpha.Text = tempEst.Alpha.ToString("0.00")
        txtEps.Text = tempEst.Eps.ToString("0.00")
        chkPig.Checked = tempEst.Bpig = 1
        chkIrr.Checked = tempEst.Birr
        chkPeriodo.Checked = tempEst.BclimaAnno = 1
        ' The date pickers are enabled only for the hourly period. Disegna still receives their
        ' values.
        dtpIni.Enabled = chkPeriodo.Checked : dtpFin.Enabled = chkPeriodo.Checked
        ' Phi is in hours, split into whole hours and minutes: for example 9.75 becomes "9 h 45'".
        ' Fix truncates toward zero.
        lblRis.Text = $"Fattore di attenuazione fa = {tempEst.Fa:0.00}     Sfasamento φ = {Fix(tempEst.Phi)} h {60 * (tempEst.Phi - Fix(tempEst.Phi)):0}'     " &
                      $"Calore entrante Q = {tempEst.Qtot:0.000} kWh/m²"
        tempEst.Disegna(chrTemp, dtpIni.Value.Date, dtpFin.Value.Date)
    End Sub

    Private Sub ScegliColore(sender As Object, e As EventArgs)
        Using frm As New FrmColore
            frm.ShowDialog(Me)
            If frm.IDcol = 0 Then Exit Sub
            parete.SupEst.Apri(connUte, "RGBalpha", frm.IDcol)
        End Using
        ' The new finish's absorptance is copied into tempEst, then the results and the chart are
        ' recomputed.
        Imposta(Sub() tempEst.Alpha = parete.SupEst.Alpha)
    End Sub
End Class
