Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Condensa interstiziale, metodo mensile (UNI EN ISO 13788): pressioni di vapore e di saturazione
''' alle interfacce mese per mese, il grafico del mese scelto e i mesi da riportare in relazione.
''' </summary>
Public Class FrmPress
    Inherits Form

    ''' <summary>Parete analizzata: va impostata prima di mostrare la pagina.</summary>
    Public parete As ClsParetePan
    Friend ReadOnly grdPress As New DataGridView With {.Dock = DockStyle.Left, .Width = 560, .AllowUserToAddRows = False, .RowHeadersWidth = 110}
    Private chrPress As New Chart With {.Dock = DockStyle.Fill}
    Private ReadOnly cboMese As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Private ReadOnly lstMesi As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private ReadOnly btnCond As New Button With {.Text = "Condensa accumulata >", .Dock = DockStyle.Bottom, .Height = 40}

    Sub New()
        Dim pnl As New Panel With {.Dock = DockStyle.Right, .Width = 190}
        pnl.Controls.Add(lstMesi)
        pnl.Controls.Add(New Label With {.Text = "Mesi riportati in relazione", .Dock = DockStyle.Top})
        pnl.Controls.Add(cboMese)
        pnl.Controls.Add(New Label With {.Text = "Mese del grafico", .Dock = DockStyle.Top})
        pnl.Controls.Add(btnCond)
        Controls.Add(chrPress)
        Controls.Add(grdPress)
        Controls.Add(pnl)
        Text = "Condensa interstiziale"
        For m As Integer = 1 To 12
            cboMese.Items.Add(ZenvozoUtil.Mese(m))
            lstMesi.Items.Add(ZenvozoUtil.Mese(m))
        Next
        Inizializza(Me)
        AddHandler cboMese.SelectedIndexChanged, Sub() parete.Vap.DisegnaPress(chrPress, cboMese.SelectedIndex + 1)
        AddHandler lstMesi.ItemCheck, AddressOf LstMesi_ItemCheck
        AddHandler btnCond.Click, AddressOf BtnCond_Click
    End Sub

    Private Sub FrmPress_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, so parete must be set before the form is shown.
        parete.Vap.CalcCond()
        parete.Vap.ScriviPress(grdPress)
        RemoveHandler lstMesi.ItemCheck, AddressOf LstMesi_ItemCheck
        For m As Integer = 1 To 12
            lstMesi.SetItemChecked(m - 1, parete.bGrafMese(m) = Verifica.OK)
        Next
        AddHandler lstMesi.ItemCheck, AddressOf LstMesi_ItemCheck
        ' The chart opens on the first month reported, or January.
        Dim primo As Integer = Array.IndexOf(parete.bGrafMese, CByte(Verifica.OK), 1)
        If cboMese.SelectedIndex < 0 Then cboMese.SelectedIndex = If(primo > 0, primo - 1, 0) Else parete.Vap.DisegnaPress(chrPress, cboMese.SelectedIndex + 1)
    End Sub

    ''' <summary>A month chosen by hand keeps the choice from being redone by CalcCond.</summary>
    Private Sub LstMesi_ItemCheck(sender As Object, e As ItemCheckEventArgs)
        parete.bGrafMese(e.Index + 1) = If(e.NewValue = CheckState.Checked, CByte(Verifica.OK), CByte(0))
        parete.bSelGrafMese = 1
    End Sub

    Private Sub BtnCond_Click(sender As Object, e As EventArgs)
        FrmCond.parete = parete
        FrmCond.Show()
        Me.Close()
    End Sub
End Class
