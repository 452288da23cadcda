Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Grafici del clima del progetto: medie mensili (temperatura, umidità relativa, irradiazione) e, per il clima
''' orario, l'anno ora per ora con la serie y_ora_tempAvg calcolata dalla maschera derivata.
''' </summary>
Public Class FrmClimaOra
    Inherits Form

    ''' <summary>
    ''' Protected and WithEvents so that a derived form can handle the tab control's events.
    ''' DisegnaAnno draws the annual chart only while tpAnno is still among its pages, so removing
    ''' that page turns the hourly drawing off.
    ''' </summary>
    Protected WithEvents TabControl1 As New TabControl With {.Dock = DockStyle.Fill}
    Protected tpMesi As New TabPage With {.Text = "Medie mensili", .BackColor = Color.White}
    Protected tpAnno As New TabPage With {.Text = "Anno orario", .BackColor = Color.White}
    Protected chMesi As New Chart With {.Dock = DockStyle.Fill}
    Protected chAnno As New Chart With {.Dock = DockStyle.Fill}
    ''' <summary>Serie aggiuntiva del grafico annuale (media della temperatura), indici come TeOra.</summary>
    Protected y_ora_tempAvg As Double()

    ''' <summary>
    ''' Builds the whole layout in code, one chart per page. Redrawing is hooked to Activated, so
    ''' every return to the form re-reads Prog.Clima and picks up a climate opened elsewhere in the
    ''' meantime.
    ''' </summary>
    Public Sub New()
        Text = "Dati climatici"
        ClientSize = New Size(1000, 620)
        StartPosition = FormStartPosition.CenterScreen
        BackColor = Color.White
        tpMesi.Controls.Add(chMesi)
        tpAnno.Controls.Add(chAnno)
        TabControl1.TabPages.AddRange({tpMesi, tpAnno})
        Controls.Add(TabControl1)
        ' AddressOf on an Overridable method binds to the most derived override, so a derived
        ' form's FrmClimaOra_Activated is the one that runs.
        AddHandler Activated, AddressOf FrmClimaOra_Activated
    End Sub

    ''' <summary>Ridisegna i grafici del clima corrente; quello annuale dopo il gestore della maschera derivata.</summary>
    Public Overridable Sub FrmClimaOra_Activated(sender As Object, e As EventArgs)
        DisegnaMesi()
        ' BeginInvoke queues DisegnaAnno until the current Activated handling has returned,
        ' including any derived override that sets y_ora_tempAvg after calling the base. Without a
        ' window handle BeginInvoke cannot be used, so the chart is drawn at once.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf DisegnaAnno)) Else DisegnaAnno()
    End Sub

    Private Sub DisegnaMesi()
        Dim c As ClsClima = Prog.Clima
        ' Clearing everything before the null check means a missing climate leaves an empty chart.
        ' It also keeps repeated activations from piling up duplicate areas and series.
        chMesi.Series.Clear() : chMesi.ChartAreas.Clear() : chMesi.Legends.Clear() : chMesi.Titles.Clear()
        If c Is Nothing Then Exit Sub
        chMesi.Titles.Add(c.Comune)
        chMesi.Legends.Add(New Legend With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
        ' Positions are percentages of the chart. The top 8% is left for the title and legend, and
        ' the two areas split the rest at the 54% mark.
        Dim aT As New ChartArea With {.Name = "areaT", .Position = New ElementPosition(0, 8, 100, 46)}
        aT.AxisY.Title = "[°C]" : aT.AxisY.IntervalType = DateTimeIntervalType.Number
        ' Humidity goes on the secondary axis, fixed at 0–100 because it is plotted as a
        ' percentage.
        aT.AxisY2.Enabled = AxisEnabled.True : aT.AxisY2.Title = "[%]" : aT.AxisY2.Minimum = 0 : aT.AxisY2.Maximum = 100
        aT.AxisY2.MajorGrid.Enabled = False
        Dim aI As New ChartArea With {.Name = "areaIrr", .Position = New ElementPosition(0, 54, 100, 46)}
        aI.AxisY.Title = "[kWh/m² g]"
        chMesi.ChartAreas.Add(aT) : chMesi.ChartAreas.Add(aI)
        AddSerie(chMesi, "serieTe", Color.Red, "Temperatura [°C]", 2, ChartDashStyle.Solid)
        AddSerie(chMesi, "serieUR", Color.Green, "Umidità relativa [%]", 2, ChartDashStyle.Solid)
        chMesi.Series("serieUR").YAxisType = AxisType.Secondary
        chMesi.Series.Add(New Series With {.Name = "serieIrr", .ChartType = SeriesChartType.Column, .Color = Color.Orange,
                                           .LegendText = "Irradiazione orizzontale [kWh/m² g]", .ChartArea = "areaIrr"})
        chMesi.Series("serieTe").ChartArea = "areaT" : chMesi.Series("serieUR").ChartArea = "areaT"
        For m As Integer = 1 To 12
            Dim nome As String = ZenvozoUtil.Mese(m).Substring(0, 3)
            chMesi.Series("serieTe").Points.AddXY(nome, c.Te(m))
            ' Urel is held as a fraction and scaled here, so 0.65 is plotted as 65 on the [%]
            ' axis.
            chMesi.Series("serieUR").Points.AddXY(nome, c.Urel(m) * 100)
            chMesi.Series("serieIrr").Points.AddXY(nome, c.Irr(m, 0))
        Next
    End Sub

    Private Sub DisegnaAnno()
        ' Only an hourly climate has TeOra. With a monthly-only climate the annual chart keeps
        ' whatever it last showed.
        Dim c As ClsClimaOra = TryCast(Prog.Clima, ClsClimaOra)
        If c Is Nothing OrElse Not TabControl1.TabPages.Contains(tpAnno) Then Exit Sub
        ' Areas, legend and series are created on the first draw only. Later draws just empty the
        ' points, so the series names used below always exist.
        If chAnno.ChartAreas.Count = 0 Then
            AddArea(chAnno, "areaAnno", "[°C]")
            chAnno.Legends.Add(New Legend With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
            AddSerie(chAnno, "serieTeOra", Color.Red, "Temperatura oraria", 1, ChartDashStyle.Solid)
            AddSerie(chAnno, "serieMedia", Color.Black, "Temperatura media delle 24 ore precedenti", 2, ChartDashStyle.Solid)
        End If
        chAnno.Series.ToList.ForEach(Sub(s) s.Points.Clear())
        Dim d1 As New Date(2015, 1, 1), d2 As New Date(2015, 12, 31)
        ' The Y range is widened to multiples of 5. For example, min −7.3 → floor(−1.46)·5 = −10
        ' and max 34.2 → ceil(6.84)·5 = 35.
        DisegnaArea(chAnno.ChartAreas(0), d1, d2, Math.Floor(c.TeOra.Min / 5) * 5, Math.Ceiling(c.TeOra.Max / 5) * 5)
        DisegnaVett(chAnno.Series("serieTeOra"), d1, d2, c.TeOra, 1)
        ' The average series is filled only after a derived form has supplied y_ora_tempAvg. Until
        ' then it stays empty, because its points were cleared above.
        If y_ora_tempAvg IsNot Nothing Then DisegnaVett(chAnno.Series("serieMedia"), d1, d2, y_ora_tempAvg, 1)
    End Sub
End Class
