' Runs an hourly Glaser-style vapour diffusion and condensation balance over one year for a wall,
' and plots its results. InitInterf splits the wall into interfaces ordered from the exterior
' inwards. CalcCondAnno sets up the interior conditions, then calls CalcCond hour by hour from
' October to December and again from January to September, carrying the accumulated condensate
' across the year boundary. Each CalcCond call also depends on the condensation flags left on the
' interfaces by the previous hour. DisegnaVapOra and DisegnaRad then chart the stored hourly
' arrays and the climate data.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing
Imports it.zenvozo.base

Public Class ClsGlaserOra
  Inherits ClsGlaser
  ''' <summary>
  ''' Set after CalcCondAnno when any interface's peak accumulated condensate exceeds 10^-3; cleared
  ''' at the start of each run.
  ''' </summary>
  Public bCond As Boolean = False
  ''' <summary>
  ''' Gives the interior temperature, vapour pressure and relative humidity for each hour;
  ''' CalcCondAnno configures it before any CalcCond call.
  ''' </summary>
  Public condInt As New ClsCondInt
  Sub New(ByVal par As ClsParetePan)
    MyBase.New(par)
  End Sub
  ''' <summary>
  ''' Rebuilds the interface list: first an exterior surface interface, then sub-layers of each
  ''' material after the first Bvent ones. Each interface carries the resistance, thickness and
  ''' equivalent thickness of the sub-layer ending at it, and Sd is accumulated from the exterior.
  ''' </summary>
  Private Sub InitInterf()
    interfacce.Clear()

    Dim interf As New ClsInterfaccia(8760, 1)
    Dim rse = Parete.Rse
    ' With a ventilated layer, the outermost Bvent materials are skipped and the exterior face
    ' uses Rsi instead of Rse.
    If Parete.Bvent > 0 Then rse = Parete.Rsi
    interf.Res = rse
    interf.Sd = 0
    interf.spess = 0
    interfacce.Add((interf))

    Rmax = 0.25

    Dim ind As Integer = 1
    For i = 1 To Parete.materiali.Count
      Dim mat = Parete.materiali.Item(i - 1)
      If Parete.Bvent >= i Then Continue For
      Dim nInt As Integer
      If mat.Res > Rmax Then
        ' E.g. Res 0.6 gives Fix(2.4) + 1 = 3 sub-layers of 0.2 each; an exact multiple such as
        ' 0.5 still gives Fix(2) + 1 = 3 sub-layers.
        nInt = CInt(Fix(mat.Res / Rmax)) + 1
      Else
        nInt = 1
      End If

      For j = 1 To nInt
        interf = New ClsInterfaccia(8760, 1)
        interf.spess = mat.Spess / nInt
        interf.Res = mat.Res / nInt
        ' ind counts the interfaces already added, so interfacce(ind - 1) is the previous
        ' interface.
        interf.Sd = interfacce(ind - 1).Sd + mat.SpEq / nInt
        interfacce.Add(interf)
        ind += 1
      Next

    Next
    bCond = False
  End Sub
  ''' <summary>
  ''' Fills hour Index for every interface: temperature, a vapour pressure profile capped at
  ''' saturation, and condensate mass added to Ma(Index - 1). Index must therefore be at least 1,
  ''' and the previous hour must already be computed.
  ''' </summary>
  Public Sub CalcCond(ByVal Index As Integer, ByVal bRisc As Byte)
    Dim interf As ClsInterfaccia, i, j, k, m, o As Integer, tmp As Double, tmpMin As Double, tmpMax As Double, tmpSat As Byte
    ' Interfaccia esterna
    Dim te = ClimaOra.TeOra(Index)
    Dim tInt = condInt.Temp(ClimaOra.TeOra(Index), bRisc)
    ' Solar correction: exterior temperature is raised by bRad * Alpha * radiation * Rse.
    te += ClimaOra.bRad * Parete.SupEst.Alpha * ClimaOra.RadOra(Index) * (Parete.Rse)
    Dim press = ClimaOra.PressOra(Index)
    Dim pressInt = condInt.Press(ClimaOra.TeOra(Index), press, bRisc)
    interf = interfacce(0)
    ' Each interface lies a further Res * U share of the total drop inwards; e.g. with U 0.5, Res
    ' 0.04 and a 20 K difference, the first interface is 0.4 K above te.
    interf.Temp(Index) = te + interfacce(0).Res * (tInt - te) * Parete.U
    interf.Press(Index) = ClimaOra.PressOra(Index)
    For i = 2 To interfacce.Count
      interf = interfacce(i - 1)
      interf.Temp(Index) = interfacce(i - 2).Temp(Index) + interfacce(i - 1).Res * (tInt - te) * Parete.U
    Next i
    ' Builds the pressure line piecewise from interface i. It scans forward up to the first
    ' interface still flagged as condensing and picks the point with the smallest slope versus Sd,
    ' starting from the interior pressure at the last interface. It then interpolates linearly up
    ' to that point and continues from it.
    i = 1
    While i < interfacce.Count
      interf = interfacce(i - 1)
      j = i : tmpSat = 0
      tmpMax = (pressInt - interf.Press(Index)) / (interfacce(interfacce.Count - 1).Sd - interf.Sd) : k = interfacce.Count
      While tmpSat = 0 And j < interfacce.Count
        j += 1
        tmp = (ZenvozoUtil.PressSat(interfacce(j - 1).Temp(Index), 0) - interf.Press(Index)) / (interfacce(j - 1).Sd - interf.Sd)
        If tmp < tmpMax Then
          tmpMax = tmp : k = j
        End If
        tmpSat = interfacce(j - 1).pCond
      End While
      ' If the scan stopped early at a condensing interface and found no lower slope, k still
      ' equals Count, so the segment ends at that interface instead.
      If k >= j Then k = j
      If k = interfacce.Count Then
        tmp = pressInt
      Else
        tmp = ZenvozoUtil.PressSat(interfacce(k - 1).Temp(Index), 0)
      End If
      tmpMax = (tmp - interf.Press(Index)) / (interfacce(k - 1).Sd - interf.Sd)
      For j = i + 1 To k
        interfacce(j - 1).Press(Index) = interf.Press(Index) + tmpMax * (interfacce(j - 1).Sd - interf.Sd)
      Next j
      i = k
    End While

    ' Se pressione > satura

    For i = 2 To interfacce.Count
      interf = interfacce(i - 1)
      ' Any interface except the exterior one whose pressure exceeds saturation is clamped to
      ' saturation and flagged; pCond persists into the next hour's scan.
      If interf.Press(Index) > ZenvozoUtil.PressSat(interf.Temp(Index), 0) Then
        interf.pCond = 1
        interf.bCond = True
        interf.Press(Index) = ZenvozoUtil.PressSat(interf.Temp(Index), 0)
      End If
    Next

    ' For each condensing inner interface, m and o are the nearest condensing interfaces (or the
    ' ends) on either side. The gradient towards o minus the gradient from m, times 1.87E-10 and
    ' 3600, is added to the previous hour's mass.
    For i = 2 To interfacce.Count - 1
      interf = interfacce(i - 1)
      If interf.pCond = 1 Then
        j = i : tmpSat = 0
        While tmpSat = 0 And j > 1
          j -= 1 : tmpSat = interfacce(j - 1).pCond
        End While
        m = j
        j = i : tmpSat = 0
        While tmpSat = 0 And j < interfacce.Count
          j += 1 : tmpSat = interfacce(j - 1).pCond
        End While
        o = j
        tmp = 1.87E-10 * ((interfacce(o - 1).Press(Index) - interf.Press(Index)) / (interfacce(o - 1).Sd - interf.Sd) - (interf.Press(Index) - interfacce(m - 1).Press(Index)) / (interf.Sd - interfacce(m - 1).Sd)) * 3600
        interf.Ma(Index) = interf.Ma(Index - 1) + tmp
        ' A negative total means the condensate has evaporated, so the mass is floored at 0 and
        ' the interface stops counting as condensing.
        If interf.Ma(Index) < 0 Then
          interf.Ma(Index) = 0
          interf.pCond = 0
        End If
      Else
        interf.Ma(Index) = 0
      End If
    Next
  End Sub
  ''' <summary>
  ''' Runs a full year starting in October, so the condensate built up in autumn and winter is
  ''' carried into January; results stay in the interfaces and in bCond, mMaMax and mMaAnno.
  ''' </summary>
  Public Sub CalcCondAnno()
    Dim ind As Integer, bRisc As Byte
    bCond = False

    With condInt
      .ResInt = 0.25
      .ValMax = 0
      .ValMin = 0.0
      .TipoCondInt = Parete.CondSup.TipoCalcSup
      .IndClass = Parete.CondSup.IndClass
      .Tfix = Parete.CondSup.Tint
      .UrFix = Parete.CondSup.PhiI / 100
      .RicAria = Parete.CondSup.RicAria
      .Vol = Parete.CondSup.Vol
      .G = Parete.CondSup.G
    End With

    InitInterf()

    Dim giorno As Integer
    ' Skips the hours and days of January to September; e.g. with 273 days in those months, ind
    ' starts at 6552 and the first hour computed is 6553.
    For i As Integer = 1 To 9
      ind += 24 * GiorniMese(i)
    Next

    For i As Integer = 1 To 9
      giorno += GiorniMese(i)
    Next

    For i As Integer = 10 To 12
      For j As Integer = 1 To GiorniMese(i)
        giorno += 1
        ' The heating flag is per day, indexed by the day of the year.
        bRisc = ClimaOra.Brisc(giorno)
        For k As Integer = 1 To 24
          ind += 1
          CalcCond(ind, bRisc)
        Next
      Next
    Next
    ' Copies the last December hour into slot 0, so hour 1 of the second pass continues from it.
    For j As Integer = 0 To interfacce.Count - 1
      interfacce(j).Ma(0) = interfacce(j).Ma(ind)
    Next


    ind = 0 : giorno = 0

    For i As Integer = 1 To 9
      For j As Integer = 1 To GiorniMese(i)
        giorno += 1
        bRisc = ClimaOra.Brisc(giorno)
        For k As Integer = 1 To 24
          ind += 1
          CalcCond(ind, bRisc)
        Next
      Next
    Next

    ' mMaAnno stays True only if every interface is dry at the last hour of September.
    mMaMax = 0 : mMaAnno = True
    For Each interf In interfacce
      mMaMax = Max(mMaMax, interf.MaMax)
      ' Overrides the flag set in CalcCond: only a peak above 10^-3 counts here.
      interf.bCond = interf.MaMax > 10 ^ -3
      If interf.Ma(ind) > 0 Then mMaAnno = False
    Next

    bCond = mMaMax > 10 ^ -3
  End Sub
  Public ReadOnly Property ClimaOra As ClsClimaOra
    Get
      Return Parete.Clima
    End Get
  End Property
  ''' <summary>
  ''' Plots hourly temperature, relative humidity and condensate in a fixed non-leap year, over the
  ''' whole year (indMese 0), a month (indGiorno 0) or one day. indInterf 0 is the exterior,
  ''' interfacce.Count + 1 the interior, and other values select interface indInterf - 1.
  ''' </summary>
  Public Overloads Sub DisegnaVapOra(ByRef chart As Chart, ByVal indInterf As Integer, ByVal indMese As Integer, ByVal indGiorno As Integer)
    Dim d1 As DateTime, d2 As DateTime, valmax, valmin As Double
    valmin = ClimaOra.TeOra.Min
    ' The upper temperature bound is the peak temperature plus its solar correction, but never
    ' below 27.
    valmax = Max(ClimaOra.TeOra.Max + ClimaOra.bRad * Parete.SupEst.Alpha * Parete.Rse * ClimaOra.RadDirHora.Max, 27)

    If indMese = 0 Then
      d1 = New DateTime(2015, 1, 1) : d2 = New DateTime(2015, 12, 31)
    Else
      If indGiorno = 0 Then
        d1 = New DateTime(2015, indMese, 1)
        d2 = New DateTime(2015, indMese, GiorniMese(indMese))
      Else
        d1 = New DateTime(2015, indMese, indGiorno)
        d2 = New DateTime(2015, indMese, indGiorno)
      End If
    End If
    ' Areas, axes, legend and series are created only when the chart has no areas; later calls
    ' just rescale and redraw.
    If chart.ChartAreas.Any = 0 Then
      AddArea(chart, "areaUp", "°C")
      AddArea(chart, "areaDown", "g/m²")

      With chart.ChartAreas(0)
        .AxisY.LabelStyle.ForeColor = Color.Red
        .AxisY.TitleForeColor = Color.Red
        With .InnerPlotPosition
          .Auto = False
          .X = 5
          .Width = 90
          .Height = 85
        End With
        With .AxisY2
          .Enabled = AxisEnabled.True
          .Title = "[%]"
          .TitleForeColor = Color.Green
          .TitleAlignment = StringAlignment.Near
          .IntervalType = DateTimeIntervalType.Number
          .Interval = 20
          .Minimum = 0
          .Maximum = 100
          .MajorGrid.Enabled = False
          .MajorTickMark.Enabled = False
          .LabelStyle.Format = "F0"
          .LabelStyle.ForeColor = Color.Green
        End With
      End With

      With chart.ChartAreas(1)
        .AxisY.LabelStyle.ForeColor = Color.Blue
        .AxisY.TitleForeColor = Color.Blue
        .AxisY.LabelStyle.Format = "0.000"
        With .InnerPlotPosition
          .Auto = False
          .X = 5
          .Width = 90
          .Height = 85
        End With
      End With

      chart.Legends.Add(New Legend With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
      With chart.Series
        AddSerie(chart, "serieTemp", Color.Red, "Temperatura", 1, ChartDashStyle.Solid)
        AddSerie(chart, "serieUR", Color.Green, "Umidità relativa", 1, ChartDashStyle.Solid)
        AddSerie(chart, "serieCond", Color.Blue, "Condensa accumulata", 1, ChartDashStyle.Solid)
        .Item("serieTemp").ChartArea = chart.ChartAreas(0).Name
        .Item("serieUR").ChartArea = chart.ChartAreas(0).Name
        .Item("serieCond").ChartArea = chart.ChartAreas(1).Name
        .Item("serieUR").YAxisType = AxisType.Secondary
      End With
    End If
    DisegnaArea(chart.ChartAreas(0), d1, d2, valmin, valmax)
    ' Condensate is multiplied by 1000 for the g/m² axis, both here and when drawn.
    DisegnaArea(chart.ChartAreas(1), d1, d2, 0, MaMax * 1000)
    Dim t(), p(), ma() As Double
    Select Case indInterf
      Case 0
        t = ClimaOra.TeOra
        p = ClimaOra.UrOra
        ma = Enumerable.Repeat(Of Double)(Double.NaN, 8760).ToArray
      Case interfacce.Count + 1
        t = Enumerable.Range(0, 8760).Select(AddressOf tInt).ToArray
        p = Enumerable.Range(0, 8760).Select(AddressOf urInt).ToArray
        ma = Enumerable.Repeat(Of Double)(Double.NaN, 8760).ToArray
      Case Else
        Dim interf = interfacce(indInterf - 1)
        t = Enumerable.Range(0, 8760).Select(Function(i) interf.Temp(i)).ToArray
        ' Relative humidity is vapour pressure over saturation pressure, a fraction scaled by 100
        ' when drawn.
        p = Enumerable.Range(0, 8760).Select(Function(i) interf.Press(i) / ZenvozoUtil.PressSat(interf.Temp(i), 0)).ToArray
        ma = Enumerable.Range(0, 8760).Select(Function(i) interf.Ma(i)).ToArray
    End Select
    With chart
      .Series.ToList.ForEach(Sub(serie) serie.Points.Clear)
      DisegnaVett(.Series("serieTemp"), d1, d2, t, 1)
      DisegnaVett(.Series("serieUR"), d1, d2, p, 100)
      ' NaN-filled arrays mark the exterior and interior cases, which have no condensate series.
      If ma.Any(Function(y) Double.IsNaN(y)) = False Then DisegnaVett(.Series("serieCond"), d1, d2, ma, 1000)
    End With
  End Sub
  ''' <summary>
  ''' Draws the solar-corrected exterior temperature in red and the hourly radiation in orange on a
  ''' new bitmap owned by the caller. Nothing is drawn unless the temperature range is positive.
  ''' </summary>
  Public Overloads Function DisegnaRad(ByVal indMese As Integer, ByVal indGiorno As Integer, ByVal dimX As Integer, ByVal dimY As Integer) As Bitmap
    Dim bmp = New Bitmap(dimX, dimY)
    Dim Draw = Graphics.FromImage(bmp)
    Dim valMaxRad = ClimaOra.RadDirHora.Max
    ' The upper bound adds 0.02 * 2 times the peak radiation to the peak temperature.
    Dim valMaxTe = ClimaOra.TeOra.Max + 0.02 * 2 * valMaxRad
    Dim valMinTe = ClimaOra.TeOra.Min
    If valMaxTe - valMinTe > 0 Then

      Dim impG As New ClsImpGraf
      With impG
        .bGraf(1) = 1
        .bGraf(5) = 1
        .valMax(1) = valMaxTe
        .valMin(1) = valMinTe
        .valMax(5) = valMaxRad
      End With

      InitG(impG, Draw, indMese, indGiorno, dimX, dimY, 0)
      Dim x1, y1 As Single, y1New, y2, y2New, temp As Single
      temp = impG.bordoX
      Dim tmp = ClimaOra.TeOra(impG.iIni) + ClimaOra.bRad * Parete.SupEst.Alpha * ClimaOra.RadOra(impG.iIni) * (Parete.Rse)
      y1 = impG.bordoY + (valMaxTe - tmp) * impG.scala(1) : y2 = impG.bordoY + (valMaxRad - ClimaOra.RadOra(impG.iIni)) * impG.scala(5)
      ' Each step draws a segment from the previous hour's point to the current one, moving x by
      ' impG.dx.
      For i = impG.iIni + 1 To impG.iFin
        x1 = temp + impG.dx
        Dim bRisc = ClimaOra.Brisc(i)
        tmp = ClimaOra.TeOra(i) + ClimaOra.bRad * Parete.SupEst.Alpha * ClimaOra.RadOra(i) * (Parete.Rse)
        y1New = impG.bordoY + (valMaxTe - tmp) * impG.scala(1) : y2New = impG.bordoY + (valMaxRad - ClimaOra.RadOra(i)) * impG.scala(5)
        Draw.DrawLine(Pens.Red, temp, y1, x1, y1New)
        Draw.DrawLine(Pens.Orange, temp, y2, x1, y2New)

        temp = x1 : y1 = y1New
        y2 = y2New
      Next
    End If
    Draw.Flush()
    Draw.Dispose()

    Return bmp
  End Function
  ''' <summary>
  ''' Uses the heating flag of day (i - 1) \ 24 + 1: hours 1 to 24 map to day 1, hour 25 to day 2,
  ''' and hour 0 to day 1 through Max.
  ''' </summary>
  Private Function tInt(ByVal i As Integer) As Double
    Return condInt.Temp(ClimaOra.TeOra(i), ClimaOra.Brisc(Max(i - 1, 0) \ 24 + 1))
  End Function
  ''' <summary>
  ''' Interior relative humidity is derived from the interior temperature and interior vapour
  ''' pressure for the same hour and day.
  ''' </summary>
  Private Function urInt(ByVal i As Integer) As Double
    Return condInt.Ur(tInt(i), condInt.Press(ClimaOra.TeOra(i), ClimaOra.PressOra(i), ClimaOra.Brisc(Max(i - 1, 0) \ 24 + 1)))
  End Function
End Class
