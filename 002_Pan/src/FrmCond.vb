' Shows the condensation check for a wall: each time the form is activated it recalculates the
' wall's vapour data, then fills the monthly grid, the chart and the interface diagram, and
' compares the maximum accumulation with its limit.
Imports System.Windows.Forms.DataVisualization.Charting

Imports it.zenvozo.base
Public Class FrmCond
	Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

		Me.Close()
		' The analysed wall is passed back to FrmPress before that form is shown.
		FrmPress.parete = parete
		FrmPress.Show()

	End Sub
	''' <summary>
	''' Parete analizzata
	''' </summary>
	Public parete As ClsParetePan
	''' <summary>
	''' Vapore acqueo della parete analizzata
	''' </summary>
	Private VAP As ClsGlaser


	Sub New()
		InitializeComponent()
		Inizializza(Me)
		With grdCond
			.Columns.Add("Mesi", "")
			.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
			.Columns(0).Frozen = True
			.Columns(0).ReadOnly = True
			.Columns(0).Width = 60
			.Columns(0).Visible = False
			' Twelve rows, one per month, ordered October to September, so row 0 is October and
			' row 3 is January.
			.Rows.Add(12)

			'   aggiunta nomi mesi
			Dim mesi As List(Of Integer) = ({10, 11, 12, 1, 2, 3, 4, 5, 6, 7, 8, 9}).ToList
			For Each m In mesi
				.Rows(mesi.IndexOf(m)).HeaderCell.Value = ZenvozoUtil.Mese(m)
			Next

		End With
	End Sub

	Private Sub CmdLimiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfoLimiti.Click
		FrmInfoFAQ.ShowDialog()
	End Sub
	Private Sub FrmCond_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		' If parete is Nothing when the form is activated, this line throws.
		VAP = parete.Vap
		VAP.CalcCond()
		'   mostra condensa accumulata
		VAP.ScriviCond(grdCond, False)
		VAP.DisegnaCond(chrCond)

		'   aggior.diagramma temperature
		parete.Grafico(picInterf)
		VAP.GraficoInterfacce(picInterf)

		' Multiplied by 1000 and shown without decimals, so 0.0123 appears as 12.
		lblMaMax.Text = (VAP.MaMax * 1000).ToString("0")
		lblMaLim.Text = (MaLim * 1000).ToString("0")
		' Convert.ToByte turns True into 1 and False into 0, which picks the label text and
		' colour.
		With ZenvozoRif.SetComparisonResult(Convert.ToByte(VAP.MaMax < MaLim))
			lblConfrMaLim.Text = .Item1
			lblConfrMaLim.ForeColor = .Item2
		End With
		'   accumulo annuo
		With ZenvozoRif.SetComparisonResult(Convert.ToByte(VAP.MaAnno))
			lblMaAnno.Text = .Item1
			lblMaAnno.ForeColor = .Item2
		End With
	End Sub
End Class
