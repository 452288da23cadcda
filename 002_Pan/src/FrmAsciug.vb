Imports it.zenvozo.base

Public Class FrmAsciug

    Public parete As ClsParetePan
    Private bLoading As Boolean
    Private VAP As ClsGlaser

    Private Sub FrmAsciug_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated

        VAP = parete.Vap

        VAP.CalcTempoAsciug()
        lblTempo.Visible = False

        ' Disegna il grafico  
        VAP.DisegnaAsciug(chrAsciug)

        ' Disegna il grafico della parete
        parete.Grafico(picInterf)
        VAP.GraficoInterfacce(picInterf)

        ' Creo la combo con gli strati
        With cboStrati.Items
            ' Activated fires on every reactivation, so the list is rebuilt each time; without
            ' Clear the layers would be duplicated.
            .Clear()
            For i As Integer = 1 To parete.materiali.Count
                Dim appMat As ClsMateriale = parete.materiali(i - 1)
                .Add(CStr(i) & " - " & appMat.Descr)
            Next
        End With

        ' indBagnato is 1-based, so 0 gives index -1, which clears the selection. Setting the
        ' index runs CboStrati_SelectedIndexChanged, which does the calculation and shows
        ' lblTempo.
        cboStrati.SelectedIndex = parete.indBagnato - 1

    End Sub

    Private Sub FrmAsciug_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        bLoading = False

    End Sub

    Sub New()

        ' Stays True until Load ends, so the selection handler ignores any change made during
        ' construction.
        bLoading = True

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Inizializzo il form
        Inizializza(Me)

        ' Aggiungo le intestazioni della tabella
        With Me.grdCond
            .Columns.Add("Mesi", "")
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(0).Frozen = True
            .Columns(0).ReadOnly = True
            .Columns(0).Width = 60
            .Columns(0).Visible = False

            .Rows.Add(12)

            ' Rows run October to September: month 10 goes to row 0 and month 9 to row 11. The
            ' list length must match Rows.Add(12).
            Dim orderedMesi As List(Of Integer) = {10, 11, 12, 1, 2, 3, 4,
                5, 6, 7, 8, 9}.ToList

            For Each mese As Integer In orderedMesi
                .Rows(orderedMesi.IndexOf(mese)).HeaderCell.Value = ZenvozoUtil.Mese(mese)
            Next
        End With

    End Sub

    ''' <summary>
    ''' Quando cambio gli strati considerati bagnati ricalcolo il tempo di asciugatura e mostro i risultati
    ''' </summary>
    Private Sub CboStrati_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboStrati.SelectedIndexChanged

        If bLoading Then Exit Sub

        If cboStrati.SelectedIndex < 0 Then Exit Sub

        ' CByte throws OverflowException past 255 layers.
        Dim appIndice As Byte = CByte(cboStrati.SelectedIndex + 1)

        ' Memorizzo il tipo di asciugatura
        parete.indBagnato = appIndice

        ' Calcolo il tempo di asciugatura
        VAP.CalcTempoAsciug()

        ' Scrivo la nuova condensa
        VAP.ScriviCond(grdCond, True)

        ' Scrivo il tempo di asciugatura e lo coloro a seconda che sia corretto oppure no
        lblTempo.Visible = True
        ' Zero months means drying was not reached within the 10-year limit.
        If VAP.NrMesi = 0 Then
            lblTempo.Text = "Tempo di asciugatura maggiore di 10 anni"
            lblTempo.BackColor = Color.Red
        Else
            lblTempo.Text = String.Format("Tempo di asciugatura: {0} mesi", VAP.NrMesi)
            lblTempo.BackColor = Color.LightGreen
        End If

        ' Disegna il grafico 
        VAP.DisegnaAsciug(chrAsciug)

        ' Disegna il grafico della parete
        parete.Grafico(picInterf)
        VAP.GraficoInterfacce(picInterf)
        VAP.GraficoBagnato(picInterf)

    End Sub

    Private Sub BtnAsciug_Click(sender As System.Object, e As System.EventArgs) Handles btnInfoAsciug.Click

        frmInfoAsciug.ShowDialog(Me)

    End Sub

End Class
