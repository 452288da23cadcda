' Runs an hour-by-hour Glaser-style vapour condensation check through a wall and plots the
' results. CalcCondAnno copies the wall's indoor-condition settings into condInt and calls
' InitInterf to split the wall into interfaces carrying cumulative resistance and Sd. It then
' steps through the hours calling CalcCond, which builds the temperature profile, the vapour
' pressure profile and the condensate mass accumulated at each interface. Per-interface state
' (pCond and the hourly Temp, Press and Ma arrays) lives in the shared interfacce list and carries
' from one hour to the next, so CalcCond must run after InitInterf and in increasing hour order.
' DisegnaVapOra and DisegnaRad only read the stored hourly values and the climate data to draw
' them.
Imports System.Windows.Forms.DataVisualization.Charting
Imports it.zenvozo.base

Public Class ClsGlaserOra
    Inherits ClsGlaser

    '******************************************************************************
    Public bCond As Boolean = False
    ''' <summary>
    ''' Supplies the indoor temperature, vapour pressure and humidity for each hour; its settings
    ''' are copied from the wall's CondSup at the start of CalcCondAnno.
    ''' </summary>
    Public condInt As New ClsCondInt
    '******************************************************************************
    Public Sub New(par As ClsParetePan)
        MyBase.New(par)
    End Sub
    '******************************************************************************
    Public ReadOnly Property Clima As ClsClimaOra
        Get
            ' DirectCast throws if the wall's climate is not a ClsClimaOra.
            Return DirectCast(Parete.Clima, ClsClimaOra)
        End Get
    End Property

    '******************************************************************************
    Private Sub InitInterf()
        ' Rebuilds the list from scratch, so every hourly array starts at zero on each annual run.
        interfacce.Clear()
        Dim prInterf As New ClsInterfaccia(8760, 1)
        Dim dRse As Double = Parete.Rse
        ' When the wall has ventilated outer layers (Bvent > 0), those layers are skipped below
        ' and the first interface takes Rsi in place of Rse.
        If Parete.Bvent > 0 Then
            dRse = Parete.Rsi
        End If
        prInterf.Res = dRse
        prInterf.Sd = 0
        prInterf.spess = 0
        interfacce.Add(prInterf)

        ' Largest thermal resistance per sublayer. A material with Res 0.6 gets Fix(2.4)+1 = 3
        ' sublayers of 0.2 each, while 0.5 also gives Fix(2)+1 = 3 sublayers of about 0.167,
        ' because the +1 applies even when the division is exact.
        Rmax = 0.25
        Dim NumInterf As Integer = 1
        For Im = 1 To Parete.materiali.Count
            Dim prMat = Parete.materiali(Im - 1)
            ' The first Bvent materials, counted from index 1, are left out of the profile
            ' entirely.
            If Parete.Bvent >= Im Then
                Continue For
            End If
            Dim nEl As Integer
            If prMat.Res > Rmax Then
                nEl = CInt(Fix(prMat.Res / Rmax)) + 1
            Else
                nEl = 1
            End If
            For Iel = 1 To nEl
                prInterf = New ClsInterfaccia(8760, 1)
                prInterf.spess = prMat.Spess / nEl
                prInterf.Res = prMat.Res / nEl
                ' Sd is cumulative from the outer surface: each sublayer adds its share of SpEq to
                ' the Sd of the interface added just before it, which NumInterf - 1 points to.
                prInterf.Sd = interfacce(NumInterf - 1).Sd + prMat.SpEq / nEl
                interfacce.Add(prInterf)
                NumInterf += 1
            Next
        Next
        bCond = False
    End Sub

    '******************************************************************************
    Public Sub CalcCond(Index As Integer, bRisc As Byte)
        Dim inT As Integer
        Dim prInterf As ClsInterfaccia
        Dim pi As Integer
        Dim Pi_I As Integer
        Dim pCond As Byte
        Dim Ps As Double
        Dim Vel As Double
        Dim VelMin As Double
        Dim mTIni As Double
        Dim mTempInt As Double
        Dim Pvi As Double
        Dim dm As Double
        Dim nInterf As Integer

        mTIni = Clima.TeOra(Index)
        mTempInt = condInt.Temp(Clima.TeOra(Index), bRisc)
        ' Sol-air correction: absorbed radiation times Rse is added to the exterior air
        ' temperature, scaled by Clima.bRad.
        mTIni += Clima.bRad * Parete.SupEst.Alpha * Clima.RadOra(Index) * Parete.Rse
        Pvi = condInt.Press(Clima.TeOra(Index), Clima.PressOra(Index), bRisc)

        prInterf = interfacce(0)
        ' Temperatures accumulate from outside inward, each interface adding Res × U × (inside −
        ' outside) to the previous one; with U = 0.5, a 20 K difference and Res = 0.2, the step is
        ' 2 K.
        prInterf(Index) = mTIni + (interfacce(0).Res * (mTempInt - mTIni)) * Parete.U
        ' The outer interface always takes the exterior vapour pressure; the inner boundary uses
        ' Pvi at the Sd of the last interface.
        prInterf.Press(Index) = Clima.PressOra(Index)

        For inT = 2 To interfacce.Count
            prInterf = interfacce(inT - 1)
            prInterf(Index) = interfacce(inT - 2)(Index) + (interfacce(inT - 1).Res * (mTempInt - mTIni)) * Parete.U
        Next
        'Profilo delle temperature
        inT = 1
        ' Builds the pressure line piecewise. From the current anchor it picks the lowest slope
        ' over Sd among the line to Pvi and the lines to saturation at each later interface,
        ' stopping early at an interface still marked as condensing. The straight segment to the
        ' chosen point is filled in, and that point becomes the next anchor.
        While inT < interfacce.Count
            prInterf = interfacce(inT - 1)
            pi = inT
            pCond = 0
            VelMin = (Pvi - prInterf.Press(Index)) / (interfacce(interfacce.Count - 1).Sd - prInterf.Sd)
            Pi_I = interfacce.Count

            While pCond = 0 And pi < interfacce.Count
                pi += 1
                Vel = (ZenvozoUtil.PressSat(interfacce(pi - 1)(Index), 0) - prInterf.Press(Index)) / (interfacce(pi - 1).Sd - prInterf.Sd)
                If Vel < VelMin Then
                    VelMin = Vel
                    Pi_I = pi
                End If
                pCond = interfacce(pi - 1).pCond
            End While
            ' A segment never runs past where the search stopped, so an interface still condensing
            ' from earlier hours always ends a segment.
            If Pi_I >= pi Then Pi_I = pi
            ' A segment that reaches the last interface always targets the indoor pressure; any
            ' other segment targets saturation at its end point.
            If Pi_I = interfacce.Count Then
                Ps = Pvi
            Else
                Ps = ZenvozoUtil.PressSat(interfacce(Pi_I - 1)(Index), 0)
            End If
            Vel = (Ps - prInterf.Press(Index)) / (interfacce(Pi_I - 1).Sd - prInterf.Sd)
            For j = inT + 1 To Pi_I
                interfacce(j - 1).Press(Index) = prInterf.Press(Index) + Vel * (interfacce(j - 1).Sd - prInterf.Sd)
            Next
            inT = Pi_I
        End While
        'Verifica delle pressioni maggiori di quella di saturazione
        For inT = 2 To interfacce.Count
            prInterf = interfacce(inT - 1)
            ' Any interface after the first whose pressure reaches saturation is marked and
            ' clamped to saturation; marks are not cleared here, only by the mass update when the
            ' stored mass would turn negative.
            If prInterf.Press(Index) >= ZenvozoUtil.PressSat(prInterf(Index), 0) Then
                prInterf.pCond = 1
                prInterf.bCond = True
                prInterf.Press(Index) = ZenvozoUtil.PressSat(prInterf(Index), 0)
            End If
        Next
        ' Only inner interfaces accumulate mass. For each condensing one, dm is the net vapour
        ' inflow: the pressure gradient toward the nearest marked interface or boundary on the
        ' inner side, minus the gradient from the one on the outer side, times 1.87E-10 and 3600,
        ' added to the previous hour's mass.
        For inT = 2 To interfacce.Count - 1
            prInterf = interfacce(inT - 1)
            If prInterf.pCond = 1 Then
                pi = inT
                pCond = 0
                ' The searches stop at index 1 and at Count, so the wall boundaries act as
                ' neighbours even when they are not marked.
                While pCond = 0 And pi > 1
                    pi -= 1
                    pCond = interfacce(pi - 1).pCond
                End While
                Pi_I = pi
                pi = inT
                pCond = 0
                While pCond = 0 And pi < interfacce.Count
                    pi += 1
                    pCond = interfacce(pi - 1).pCond
                End While
                nInterf = pi
                dm = 1.87E-10 * (((interfacce(nInterf - 1).Press(Index) - prInterf.Press(Index)) /
                (interfacce(nInterf - 1).Sd - prInterf.Sd)) -
                ((prInterf.Press(Index) - interfacce(Pi_I - 1).Press(Index)) /
                (prInterf.Sd - interfacce(Pi_I - 1).Sd))) * 3600
                prInterf.Ma(Index) = prInterf.Ma(Index - 1) + dm
                ' When evaporation exceeds the stored mass, the interface is emptied and unmarked,
                ' so it no longer ends pressure segments in later hours.
                If prInterf.Ma(Index) < 0 Then
                    prInterf.Ma(Index) = 0
                    prInterf.pCond = 0
                End If
            Else
                prInterf.Ma(Index) = 0
            End If
        Next

    End Sub

    '******************************************************************************
    Public Sub CalcCondAnno()
        Dim IndEst As Integer
        Dim bRisc As Byte
        Dim giorniCumuliMesi_inv As Integer
        Dim ngGiorniMeseMese As Integer
        Dim ig As Integer
        Dim ih As Integer
        bCond = False

        With condInt
            .ResInt = 0.25
            .ValMax = 0
            .ValMin = 0
            .TipoCondInt = Parete.CondSup.TipoCalcSup
            .IndClass = Parete.CondSup.IndClass
            .Tfix = Parete.CondSup.Tint
            ' PhiI is given in percent; condInt takes a fraction.
            .UrFix = Parete.CondSup.PhiI / 100.0
            .RicAria = Parete.CondSup.RicAria
            .Vol = Parete.CondSup.Vol
            .G = Parete.CondSup.G
        End With

        ' Must precede the hourly runs, since it rebuilds the interfaces and their zeroed arrays.
        InitInterf()

        ' Hour indices are calendar hours of the year; IndEst starts at the last hour of
        ' September, so the first October hour gets the next index.
        IndEst = 0
        For IndMese = 1 To 9
            IndEst += 24 * ZenvozoUtil.GiorniMese(IndMese)  'Mese precedente quello della simulazione a regime
        Next

        giorniCumuliMesi_inv = 0
        For IndMese = 1 To 9
            giorniCumuliMesi_inv += ZenvozoUtil.GiorniMese(IndMese)
        Next


        'dimensionamento Ma
        For IndMese = 10 To 12
            ' The first pass runs October to December from empty interfaces, so condensate builds
            ' up before the year's start; the day index continues from the end of September too.
            ngGiorniMeseMese = ZenvozoUtil.GiorniMese(IndMese)
            For ig = 1 To ngGiorniMeseMese
                giorniCumuliMesi_inv += 1
                ' Brisc takes the 1-based day of the year and gives that day's heating flag.
                bRisc = Clima.Brisc(giorniCumuliMesi_inv)
                For ih = 1 To 24
                    IndEst += 1
                    CalcCond(IndEst, bRisc)
                Next
            Next
        Next

        ' The mass at the last December hour becomes Ma(0), so the first January hour continues
        ' from it through Ma(Index - 1); pCond flags carry over as well.
        For ih = 0 To interfacce.Count - 1
            interfacce(ih).Ma(0) = interfacce(ih).Ma(IndEst)
        Next

        ' The second pass fills January to September, so every month is computed once, in a cycle
        ' that effectively begins in October.
        IndEst = 0  'inizio annata simulazione a regime
        giorniCumuliMesi_inv = 0

        For IndMese = 1 To 9

            ngGiorniMeseMese = ZenvozoUtil.GiorniMese(IndMese)
            For ig = 1 To ngGiorniMeseMese
                giorniCumuliMesi_inv += 1
                bRisc = Clima.Brisc(giorniCumuliMesi_inv)
                For ih = 1 To 24
                    IndEst += 1
                    CalcCond(IndEst, bRisc)
                Next
            Next
        Next

        ' mMaMax is the largest mass anywhere over the year; mMaAnno stays True only if no
        ' interface still holds mass at the final hour of September, the end of the cycle.
        mMaMax = 0 : mMaAnno = True
        For Each prInterf In interfacce
            mMaMax = Math.Max(mMaMax, prInterf.MaMax)
            ' An interface counts as condensing only above the same 10^-3 threshold used for the
            ' whole wall.
            prInterf.bCond = (prInterf.MaMax > 10 ^ -3)
            If prInterf.Ma(IndEst) > 0 Then
                mMaAnno = False
            End If
        Next

        bCond = (mMaMax > 10 ^ -3)
    End Sub

    '******************************************************************************
    Public Sub DisegnaVapOra(chart As Chart, indInterf As Integer, indMese As Integer, indGiorno As Integer)
        '******************************************************************************
        Dim minTe As Double, maxTe As Double
        ' The temperature axis spans the exterior range plus the largest sol-air increase, and
        ' always reaches at least 27.
        minTe = Clima.TeOra.Min
        maxTe = Clima.TeOra.Max + Clima.bRad * Parete.SupEst.Alpha * Parete.Rse * Clima.RadDirHora.Max
        maxTe = Math.Max(maxTe, 27)

        Dim dataIni As Date, dataFin As Date
        ' indMese 0 plots the whole year, indGiorno 0 the whole month, and otherwise a single day,
        ' all within one fixed calendar year.
        If indMese = 0 Then
            dataIni = New Date(2015, 1, 1)
            dataFin = New Date(2015, 12, 31)
        ElseIf indGiorno = 0 Then
            dataIni = New Date(2015, indMese, 1)
            dataFin = New Date(2015, indMese, ZenvozoUtil.GiorniMese(indMese))

        Else
            dataIni = New Date(2015, indMese, indGiorno)
            dataFin = New Date(2015, indMese, indGiorno)
        End If

        ' Areas, legend and series are created only on the first call with an empty chart; later
        ' calls reuse them and only rescale and redraw.
        If Not chart.ChartAreas.Cast(Of ChartArea).Any Then
            ZenvozoGraf.AddArea(chart, "areaUp", "°C")
            ZenvozoGraf.AddArea(chart, "areaDown", "g/m²")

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
            Dim il As New Legend
            il.Docking = Docking.Top
            il.LegendStyle = LegendStyle.Row
            chart.Legends.Add(il)

            With chart.Series
                ZenvozoGraf.AddSerie(chart, "serieTemp", Color.Red, "Temperatura", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(chart, "serieUR", Color.Green, "Umidità relativa", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(chart, "serieCond", Color.Blue, "Condensa accumulata", 1, ChartDashStyle.Solid)

                .Item("serieTemp").ChartArea = chart.ChartAreas(0).Name
                .Item("serieUR").ChartArea = chart.ChartAreas(0).Name
                .Item("serieCond").ChartArea = chart.ChartAreas(1).Name

                ' Relative humidity uses the upper area's secondary axis, fixed at 0–100.
                .Item("serieUR").YAxisType = AxisType.Secondary
            End With
        End If

        ZenvozoGraf.DisegnaArea(chart.ChartAreas(0), dataIni, dataFin, minTe, maxTe)
        ' The condensate axis runs to MaMax times 1000, matching the factor of 1000 used when
        ' drawing that series.
        ZenvozoGraf.DisegnaArea(chart.ChartAreas(1), dataIni, dataFin, 0, MaMax * 1000)

        Dim vTe As Double()
        Dim vUr As Double()
        Dim vCond As Double()

        ' indInterf 0 selects the exterior climate, interfacce.Count + 1 the indoor conditions
        ' from condInt, and any other value the interface at indInterf - 1; the two boundary cases
        ' fill vCond with NaN.
        Select Case indInterf
            Case 0
                vTe = Clima.TeOra
                vUr = Clima.UrOra
                vCond = Enumerable.Repeat(Of Double)(Double.NaN, 8760).ToArray
            Case interfacce.Count + 1
                ' Hour i maps to day (i - 1) \ 24 + 1: hours 1–24 give day 1 and hour 25 gives day
                ' 2, and hour 0 also gives day 1 because integer division truncates toward zero.
                vTe = Enumerable.Range(0, 8760).Select(Function(i) condInt.Temp(Clima.TeOra(i), Clima.Brisc((i - 1) \ 24 + 1))).ToArray
                vUr = Enumerable.Range(0, 8760).Select(Function(i) condInt.Ur(condInt.Temp(Clima.TeOra(i), Clima.Brisc((i - 1) \ 24 + 1)), condInt.Press(Clima.TeOra(i), Clima.PressOra(i), Clima.Brisc((i - 1) \ 24 + 1)))).ToArray
                vCond = Enumerable.Repeat(Of Double)(Double.NaN, 8760).ToArray
            Case Else
                With interfacce(indInterf - 1)
                    vTe = Enumerable.Range(0, 8760).Select(Function(i) .Temp(i)).ToArray
                    ' Relative humidity is the stored pressure over saturation at the stored
                    ' temperature, a fraction that is multiplied by 100 when drawn.
                    vUr = Enumerable.Range(0, 8760).Select(Function(i) .Press(i) / ZenvozoUtil.PressSat(.Temp(i), 0)).ToArray
                    vCond = Enumerable.Range(0, 8760).Select(Function(i) .Ma(i)).ToArray
                End With
        End Select

        Dim chartSeries As List(Of Series)
        chartSeries = chart.Series.ToList
        ' Every series is cleared first, so a redraw never appends to earlier points.
        chartSeries.ForEach(Sub(serie) serie.Points.Clear())

        ZenvozoGraf.DisegnaVett(chart.Series("serieTemp"), dataIni, dataFin, vTe, 1)
        ZenvozoGraf.DisegnaVett(chart.Series("serieUR"), dataIni, dataFin, vUr, 100)

        ' Condensate is drawn only when the vector holds no NaN, which is only the case for a real
        ' interface.
        If Not vCond.Any(Function(y) Double.IsNaN(y)) Then
            ZenvozoGraf.DisegnaVett(chart.Series("serieCond"), dataIni, dataFin, vCond, 1000)
        End If
    End Sub

    '******************************************************************************
    Public Function DisegnaRad(indMese As Integer, indGiorno As Integer, dimX As Integer, dimY As Integer) As Bitmap
        '******************************************************************************
        Dim graf As Bitmap = New Bitmap(dimX, dimY)
        ' Draws the exterior sol-air temperature (red) and the radiation (orange) as segments
        ' between consecutive hours of the period set by InitG; the caller gets the bitmap.
        Dim gr As Graphics = Graphics.FromImage(graf)
        Dim radDirPiu As Double = Clima.RadDirHora.Max
        ' The upper temperature limit adds 0.04 times the peak direct radiation as headroom.
        Dim maxTe As Double = Clima.TeOra.Max + 0.04 * radDirPiu
        Dim minTe As Double = Clima.TeOra.Min

        ' With no temperature range nothing is drawn, and a blank bitmap is returned.
        If maxTe - minTe > 0 Then
            'Diagramma psicrometrico
            Dim D As New ClsImpGraf

            With D
                .bGraf(1) = 1 : .bGraf(5) = 1
                .valMax(1) = maxTe : .valMin(1) = minTe
                .valMax(5) = radDirPiu
            End With
            ZenvozoDina.InitG(D, gr, indMese, indGiorno, dimX, dimY, 0)
            Dim xI As Single = D.bordoX, x1 As Single
            Dim yTI As Single, yRI As Single
            Dim yT1 As Single, yR1 As Single
            Dim te As Double = Clima.TeOra(D.iIni) + Clima.bRad * Parete.SupEst.Alpha * Clima.RadOra(D.iIni) * Parete.Rse
            ' Screen Y grows downward, so each value is placed its distance below the maximum
            ' times the scale, putting higher values nearer the top.
            yTI = D.bordoY + (maxTe - te) * D.scala(1)
            yRI = D.bordoY + (radDirPiu - Clima.RadOra(D.iIni)) * D.scala(5)

            For i = D.iIni + 1 To D.iFin
                x1 = xI + D.dx
                Dim brisc As Byte = Clima.Brisc((i - 1) \ 24 + 1)

                te = Clima.TeOra(i) + Clima.bRad * Parete.SupEst.Alpha * Clima.RadOra(i) * Parete.Rse
                yT1 = D.bordoY + (maxTe - te) * D.scala(1)
                yR1 = D.bordoY + (radDirPiu - Clima.RadOra(i)) * D.scala(5)

                gr.DrawLine(Pens.Red, xI, yTI, x1, yT1)
                gr.DrawLine(Pens.Orange, xI, yRI, x1, yR1)

                ' Each segment's end point becomes the next segment's start.
                xI = x1 : yTI = yT1 : yRI = yR1
            Next
        End If
        gr.Flush()
        gr.Dispose()

        Return graf
    End Function
End Class
