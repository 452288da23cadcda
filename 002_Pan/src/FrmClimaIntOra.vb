' Shows twelve monthly exterior and interior climate values as a two-series column chart. The
' constructor builds the chart area, legend, empty title and two series once. The Activated
' handler copies each quantity from Prog.CondInt, which is indexed 1 to 12, into the 0-based
' arrays. It converts relative humidity to percent and derives absolute humidity from vapour
' pressure. When a radio button becomes checked, it sets the Y axis range and passes its pair of
' arrays to UpdateClimaGraph, which refills series 0 (exterior) and series 1 (interior).
Imports System.Windows.Forms.DataVisualization.Charting
Imports it.zenvozo.base

Public Class FrmClimaIntOra

    ''' <summary>
    ''' Arrays ending in e hold exterior values and arrays ending in i hold interior values, with
    ''' month i at index i-1. They stay all zero until Activated has run.
    ''' </summary>
    Dim y_Te(0 To 11) As Double
    Dim y_Pe(0 To 11) As Double
    Dim y_URe(0 To 11) As Double
    Dim y_UAe(0 To 11) As Double
    Dim y_Tsupe(0 To 11) As Double
    Dim y_Ti(0 To 11) As Double
    Dim y_Pi(0 To 11) As Double
    Dim y_URi(0 To 11) As Double
    Dim y_UAi(0 To 11) As Double
    Dim y_Tsupi(0 To 11) As Double

    ''' <summary>
    ''' Each e/i colour pair goes to UpdateClimaGraph together with the matching pair of arrays.
    ''' </summary>
    Dim color_Te As Color = Color.FromArgb(0, 100, 255)        'Temperature esterne
    Dim color_Pe As Color = Color.FromArgb(130, 60, 200)       'Pressioni parziali esterne
    Dim color_URe As Color = Color.FromArgb(0, 180, 150)       'Umidita relativa esterna
    Dim color_UAe As Color = Color.FromArgb(220, 100, 180)      'Umidita assoluta esterna
    Dim color_Tsupe As Color = Color.FromArgb(60, 230, 160)    'Temperatura superficiale minima per il rischio muffa
    Dim color_Ti As Color = Color.FromArgb(120, 180, 255)      'Temperature interne
    Dim color_Pi As Color = Color.FromArgb(200, 160, 240)      'Pressioni parziali interne
    Dim color_URi As Color = Color.FromArgb(150, 230, 200)     'Umidita relativa interna
    Dim color_UAi As Color = Color.FromArgb(255, 180, 220)     'Umidita assoluta interna
    Dim color_Tsupi As Color = Color.FromArgb(80, 210, 255)    'Temperatura superficiale minima di condensazione

    Public Sub New()
        InitializeComponent()
        CreateClimaGraph(ChrCli)
    End Sub

    Private Sub RbtGrafTemp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafTemp.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so only the newly checked
        ' button redraws the chart.
        If Not RbtGrafTemp.Checked Then Exit Sub
        With ChrCli.ChartAreas(0).AxisY
            .Title = "[°C]"
            ' The range is rounded outward to multiples of 5. For example, -3.2 gives
            ' Floor(-0.64)=-1, so the minimum is -5, and 26.1 gives Ceiling(5.22)=6, so the
            ' maximum is 30.
            .Minimum = Math.Floor(Math.Min(y_Te.Min, y_Ti.Min) / 5) * 5
            .Maximum = Math.Ceiling(Math.Max(y_Te.Max, y_Ti.Max) / 5) * 5
            .Interval = 5
        End With
        UpdateClimaGraph(ChrCli, y_Te, y_Ti, color_Te, color_Ti, "Esterna", "Interna", "Temperatura dell'aria", "F1")
    End Sub
    Private Sub RbtGrafPress_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafPress.CheckedChanged
        If Not RbtGrafPress.Checked Then Exit Sub
        With ChrCli.ChartAreas(0).AxisY
            .Title = "[Pa]"
            .Minimum = 0
            ' The maximum is rounded up to the next 1000 Pa, so 2340 gives 3000.
            .Maximum = Math.Ceiling(Math.Max(y_Pe.Max, y_Pi.Max) / 1000.0) * 1000
            .Interval = 500
        End With
        UpdateClimaGraph(ChrCli, y_Pe, y_Pi, color_Pe, color_Pi, "Esterna", "Interna", "Pressione di vapore dell'aria", "F0")
    End Sub
    Private Sub RbtGrafUrel_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafUrel.CheckedChanged
        If Not RbtGrafUrel.Checked Then Exit Sub
        With ChrCli.ChartAreas(0).AxisY
            .Title = "[%]"
            .Minimum = 0
            ' The range is fixed at 0 to 100 because Activated has already scaled the fractions to
            ' percent.
            .Maximum = 100
            .Interval = 20
        End With
        UpdateClimaGraph(ChrCli, y_URe, y_URi, color_URe, color_URi, "Esterna", "Interna", "Umidità relativa dell'aria", "F0")
    End Sub
    Private Sub RbtGrafUass_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafUass.CheckedChanged
        If Not RbtGrafUass.Checked Then Exit Sub
        With ChrCli.ChartAreas(0).AxisY
            .Title = "[g/kg]"
            ' The range is rounded outward to whole g/kg.
            .Minimum = Math.Floor(Math.Min(y_UAe.Min, y_UAi.Min))
            .Maximum = Math.Ceiling(Math.Max(y_UAe.Max, y_UAi.Max))
            .Interval = 1
        End With
        UpdateClimaGraph(ChrCli, y_UAe, y_UAi, color_UAe, color_UAi, "Esterna", "Interna", "Umidità assoluta dell'aria", "F1")
    End Sub
    Private Sub RbtGrafTsup_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafTsup.CheckedChanged
        If Not RbtGrafTsup.Checked Then Exit Sub
        With ChrCli.ChartAreas(0).AxisY
            .Title = "[°C]"
            .Minimum = Math.Floor(Math.Min(y_Tsupe.Min, y_Tsupi.Min) / 5.0) * 5
            .Maximum = Math.Ceiling(Math.Max(y_Tsupe.Max, y_Tsupi.Max) / 5.0) * 5
            .Interval = 5
        End With
        UpdateClimaGraph(ChrCli, y_Tsupe, y_Tsupi, color_Tsupe, color_Tsupi, "Per il rischio muffa", "Di condensazione (temperatura di rugiada)", "Temperatura superficiale minima", "F1")
    End Sub
    ''' <summary>
    ''' This runs on every activation, so the arrays reflect Prog.CondInt as it is at that moment.
    ''' The chart itself is redrawn only when a radio button becomes checked.
    ''' </summary>
    Private Sub FrmRadI_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        For i = 1 To 12
            y_Te(i - 1) = Prog.CondInt.Te(i)
            y_Pe(i - 1) = Prog.CondInt.Pe(i)
            y_URe(i - 1) = Prog.CondInt.URe(i) * 100
            ' Absolute humidity is computed from the partial vapour pressure rather than read from
            ' Prog.CondInt.
            y_UAe(i - 1) = ZenvozoUtil.UmidAss(Prog.CondInt.Pe(i))
            ' The exterior slot takes TsupMin80 and the interior slot takes TsupMin100, matching
            ' the legend texts used for this graph.
            y_Tsupe(i - 1) = Prog.CondInt.TsupMin80(i)
            y_Ti(i - 1) = Prog.CondInt.Ti(i)
            y_Pi(i - 1) = Prog.CondInt.Pi(i)
            y_URi(i - 1) = Prog.CondInt.URi(i) * 100
            y_UAi(i - 1) = ZenvozoUtil.UmidAss(Prog.CondInt.Pi(i))
            y_Tsupi(i - 1) = Prog.CondInt.TsupMin100(i)
        Next
    End Sub

    ''' <summary>
    ''' Series(0) and Series(1) and Titles(0) created here are the fixed slots that UpdateClimaGraph
    ''' writes into by index.
    ''' </summary>
    Private Sub CreateClimaGraph(chart As Chart)
        Dim chartArea = New ChartArea
        'Formattazione asse Y
        With chartArea.AxisY
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
            .MajorGrid.LineDashStyle = ChartDashStyle.Solid
        End With
        'Formattazione asse X
        With chartArea.AxisX
            .Title = "[Mesi]"
            .TitleAlignment = StringAlignment.Far
            .Interval = 1
            .MajorGrid.LineWidth = 0
            .LabelStyle.IsEndLabelVisible = True
            For i = 1 To 12
                ' Each label spans i-0.5 to i+0.5, so the month name is centred under the columns
                ' placed at x=i.
                .CustomLabels.Add(i - 0.5, i + 0.5, ZenvozoUtil.Mese(i))
            Next
        End With
        'Aggiunta elementi al Chart
        chart.ChartAreas.Add(chartArea)
        ' This empty title exists only so UpdateClimaGraph can set Titles(0).Text.
        chart.Titles.Add("")
        chart.Legends.Add(New Legend() With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
        chart.Series.Add(New Series() With {.ChartType = SeriesChartType.Column, .IsValueShownAsLabel = True, .IsVisibleInLegend = True, .BorderWidth = 2})
        chart.Series.Add(New Series() With {.ChartType = SeriesChartType.Column, .IsValueShownAsLabel = True, .IsVisibleInLegend = True, .BorderWidth = 2})
    End Sub

    ''' <summary>
    ''' Both series are cleared and refilled with twelve points at x=1 to 12, so ye and yi need at
    ''' least twelve elements. The lf argument is a numeric format string for the point labels,
    ''' where F1 shows one decimal and F0 shows none.
    ''' </summary>
    Private Sub UpdateClimaGraph(ByRef chart As Chart, ye() As Double, yi() As Double, cole As Color, coli As Color, lge As String, lgi As String, titolo As String, lf As String)
        'Serie dati esterni
        With chart.Series(0)
            .Points.Clear()
            .Color = cole
            .LegendText = lge
            .LabelFormat = lf
            For i = 1 To 12
                .Points.AddXY(CDbl(i), ye(i - 1))
            Next
        End With

        'Serie dati interni
        With chart.Series(1)
            .Points.Clear()
            .Color = coli
            .LegendText = lgi
            .LabelFormat = lf
            For i = 1 To 12
                .Points.AddXY(CDbl(i), yi(i - 1))
            Next
        End With

        chart.Titles(0).Text = titolo
    End Sub
End Class
