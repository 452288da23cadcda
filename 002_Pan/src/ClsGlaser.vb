' Runs a monthly interstitial condensation check on a wall. The wall's layers are cut into thin
' slices, and the slice boundaries form the interfacce list. For each month the code solves
' temperature and vapour pressure at every node and accumulates the condensed or evaporated mass
' per node. CalcCond (one year, no wet layer) or CalcTempoAsciug (up to ten years, starting from a
' wet layer) must run before any Disegna, Scrivi or Grafico method, because those only read the
' node arrays and the MaMax, MaAnno and NrMesi results. Month numbers called Index count from the
' first month of the run, while the condsup arrays and the node Temp/Press/PressS arrays are read
' by a shifted slot number.
Imports it.zenvozo.base

Public Class ClsGlaser

    ''' <summary>
    ''' Wall whose layers, boundary conditions and U value drive every calculation; CalcCond also
    ''' writes its bCond and bGrafMese flags back into it.
    ''' </summary>
    Private mParete As ClsParetePan

    Public Sub New(ByVal par As ClsParetePan)

        mParete = par

    End Sub

    ''' <summary>
    ''' Run month at which CalcTempoAsciug first found every node's Ma at zero; it stays 0 when
    ''' drying is not reached within 120 months, and CalcCond leaves it untouched.
    ''' </summary>
    Public ReadOnly Property NrMesi As Integer
        Get
            Return mNrMesi
        End Get
    End Property

    Public ReadOnly Property Parete As ClsParetePan
        Get
            Return mParete
        End Get
    End Property

    ''' <summary>
    ''' True after CalcCond when no node has positive Ma at run month 12, meaning everything
    ''' condensed during the year has evaporated again by the end of it.
    ''' </summary>
    Public ReadOnly Property MaAnno As Boolean
        Get
            Return mMaAnno
        End Get
    End Property

    ''' <summary>
    ''' Largest Ma over all nodes and the months of the last run: months 1 to 12 after CalcCond, or
    ''' all 120 slots after CalcTempoAsciug.
    ''' </summary>
    Public ReadOnly Property MaMax As Double
        Get
            Return mMaMax
        End Get
    End Property

    ''' <summary>
    ''' Upper limit on the thermal resistance of one slice; InitInterf reads it, so a new value
    ''' takes effect only on the next CalcCond or CalcTempoAsciug.
    ''' </summary>
    Private mRmax As Double = 0.25
    Public Property Rmax As Double
        Get
            Return mRmax
        End Get
        Set(value As Double)
            mRmax = value
        End Set
    End Property

    ''' <summary>
    ''' Ordered node list rebuilt by InitInterf. Entry 0 carries the surface resistance and the Pe
    ''' boundary pressure, each later entry closes one slice, and a pressure segment that reaches
    ''' the last entry ends at Pi.
    ''' </summary>
    Public interfacce As New List(Of ClsInterfaccia)

    Protected mMaMax As Double
    Protected mMaAnno As Boolean
    Private mTipoCond As Short
    Private mNrMesi As Integer

    ''' <summary>
    ''' Rebuilds interfacce from the wall's layers. Layers numbered up to Bvent are left out. Every
    ''' other layer is split into equal slices so that no slice exceeds mRmax in resistance. Layer
    ''' indCond (1-based, 0 for none) gets a marked node at half its thickness, seeded with stored
    ''' mass. mAnni goes to each node's constructor; CalcTempoAsciug passes 10 and later reads Ma up
    ''' to 120.
    ''' </summary>
    Private Sub InitInterf(Optional ByVal indCond As Integer = 0, Optional ByVal mAnni As Integer = 1)
        Dim r As Double
        Dim nr As Integer
        Dim interf As ClsInterfaccia
        Dim mater As ClsMateriale
        Dim i As Integer

        ' Clearing first makes repeated calls start from an empty list rather than appending a
        ' second copy of the wall.
        interfacce.Clear()

        r = Parete.Rse
        ' With any layers left out, the first node takes Rsi instead of Rse as its resistance.
        If Parete.Bvent > 0 Then r = Parete.Rsi
        ' Node 0 has zero thickness and zero Sd, so it only adds the surface resistance to the
        ' temperature profile and is never counted in the Sd sums of CalcCondMese.
        interf = New ClsInterfaccia(12, mAnni)
        interf.Res = r
        interf.Sd = 0
        interf.spess = 0
        interfacce.Add(interf)
        i = 1

        ' Layers before the wet layer; with indCond = 0 this range is empty and the loop at the
        ' end handles every layer from 1.
        For t = 1 To indCond - 1
            mater = mParete.materiali.Item(t - 1)
            If Parete.Bvent >= t Then Continue For
            ' Slice count: for Res = 0.6 and mRmax = 0.25, Fix(2.4) + 1 = 3 slices of 0.2 each.
            ' Res = 0.5 gives Fix(2) + 1 = 3, and any Res up to mRmax stays one slice.
            If mater.Res > mRmax Then
                nr = CInt(Fix(mater.Res / mRmax)) + 1
            Else
                nr = 1
            End If
            For k = 1 To nr
                interf = New ClsInterfaccia(12, mAnni)
                interf.indMat = t
                interf.spess = mater.Spess / nr
                interf.Res = mater.Res / nr
                ' Mu = -1 marks a layer whose Sd depends on humidity. Its slices start from
                ' SdVar(80) and get bMuVar set, so CalcCond re-evaluates them with the computed
                ' relative humidity.
                If mater.Mu = -1 Then
                    interf.Sd = mater.SdVar(80) / nr
                    interf.bMuVar = 1
                Else
                    interf.Sd = mater.SpEq / nr
                End If
                interfacce.Add(interf)
                i += 1
            Next
        Next

        If indCond > 0 Then
            mater = mParete.materiali.Item(indCond - 1)
            ' The wet layer yields no nodes at all when it lies within the left-out Bvent layers.
            If Not (Parete.Bvent >= indCond) Then
                ' The wet layer is cut into 2·nr slices, and nr is sized against 2·mRmax so each
                ' slice still stays under mRmax. For Res = 1.2: Fix(1.2 / 0.5) + 1 = 3, which
                ' gives 6 slices of 0.2.
                If mater.Res > 2 * mRmax Then
                    nr = CInt(Fix(mater.Res / (2 * mRmax))) + 1
                Else
                    nr = 1
                End If
                ' The first nr - 1 slices of the outer half; the slice after them completes that
                ' half.
                For k = 1 To nr - 1
                    interf = New ClsInterfaccia(12, mAnni)
                    interf.indMat = indCond
                    interf.spess = mater.Spess / 2 / nr
                    interf.Res = mater.Res / 2 / nr
                    If mater.Mu = -1 Then
                        interf.Sd = mater.SdVar(80) / 2 / nr
                        interf.bMuVar = 1
                    Else
                        interf.Sd = mater.SpEq / 2 / nr
                    End If
                    interfacce.Add(interf)
                    i += 1
                Next
                ' This slice ends exactly at half the layer's thickness, so its node is the
                ' condensation front GraficoBagnato draws as the centre of the wet layer.
                interf = New ClsInterfaccia(12, mAnni)
                interf.indMat = indCond
                interf.spess = mater.Spess / 2 / nr
                interf.Res = mater.Res / 2 / nr
                If mater.Mu = -1 Then
                    interf.Sd = mater.SdVar(80) / 2 / nr
                    interf.bMuVar = 1
                Else
                    interf.Sd = mater.SpEq / 2 / nr
                End If
                ' Ma(0) = 1 is the stored mass that CalcCondMese adds the first month's flow to.
                ' pCond = 1 makes the node a front from the start, and the pressure solver stops
                ' its segments at such fronts.
                interf.Ma(0) = 1
                interf.pCond = 1
                interfacce.Add(interf)
                i += 1
                ' The nr slices of the inner half.
                For k = 1 To nr
                    interf = New ClsInterfaccia(12, mAnni)
                    interf.indMat = indCond
                    interf.spess = mater.Spess / 2 / nr
                    interf.Res = mater.Res / 2 / nr
                    If mater.Mu = -1 Then
                        interf.Sd = mater.SdVar(80) / 2 / nr
                        interf.bMuVar = 1
                    Else
                        interf.Sd = mater.SpEq / 2 / nr
                    End If
                    interfacce.Add(interf)
                    i += 1
                Next
            End If
        End If

        ' Remaining layers after the wet one (or all layers when indCond is 0), sliced exactly
        ' like the first loop.
        For t = indCond + 1 To mParete.materiali.Count
            mater = mParete.materiali.Item(t - 1)
            If Not (Parete.Bvent >= t) Then
                If mater.Res > mRmax Then
                    nr = CInt(Fix(mater.Res / mRmax)) + 1
                Else
                    nr = 1
                End If
                For k = 1 To nr
                    interf = New ClsInterfaccia(12, mAnni)
                    interf.indMat = t
                    interf.spess = mater.Spess / nr
                    interf.Res = mater.Res / nr
                    If mater.Mu = -1 Then
                        interf.Sd = mater.SdVar(80) / nr
                        interf.bMuVar = 1
                    Else
                        interf.Sd = mater.SpEq / nr
                    End If
                    interfacce.Add(interf)
                    i += 1
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Solves one run month, Index ≥ 1, on the current nodes. Temperatures come from a linear drop
    ''' along cumulative resistance. Pressures are built from straight segments in Sd that never
    ''' rise above saturation, and each node that reaches saturation is clipped to it. Finally, the
    ''' monthly flow Gc and the stored mass Ma are computed at every front. Ma(Index) builds on
    ''' Ma(Index - 1), so the months must be run in order.
    ''' </summary>
    Private Sub CalcCondMese(ByVal Index As Integer)
        Dim tempMese As Integer     ' mese relativo alla temperatura del terreno (in ordine di anno)
        Dim interf As ClsInterfaccia
        Dim i As Integer
        Dim j As Integer
        Dim pr_s As Double
        Dim pmin, pval, dpmin, dp, SdS, SdM As Double
        Dim i0, i1, i2 As Integer
        Dim cont As Byte


        ' Maps run month to data slot: Index 1, 2, 3 give slots 10, 11, 12, and Index 4 to 12 give
        ' slots 1 to 9. Index 12 gives 0 Mod 12, then 9. The pattern repeats every 12, so Index 13
        ' is slot 10 again.
        tempMese = (Index Mod 12)
        If tempMese > 3 Then
            tempMese -= 3
        Else
            tempMese += 9
        End If
        interf = interfacce.Item(0)
        interf.Temp(tempMese) = mParete.condsup.Te(tempMese)
        ' Unless BsupE is 2, the first node's temperature is raised by its own resistance share.
        ' Example: Te = 0, Ti = 20, U = 0.5, Res = 0.04 gives 0.4 °C.
        If Not mParete.BsupE = 2 Then
            interf.Temp(tempMese) += interfacce.Item(0).Res * (mParete.condsup.Ti(tempMese) - mParete.condsup.Te(tempMese)) * mParete.U
        End If
        interf.PressS(tempMese) = ZenvozoUtil.PressSat(interf.Temp(tempMese), 0)
        interf.Press(tempMese) = mParete.condsup.Pe(tempMese)
        For j = 2 To interfacce.Count
            interf = interfacce.Item(j - 1)
            ' Each node adds its own slice resistance times (Ti - Te)·U to the previous node, so
            ' temperature rises linearly with cumulative resistance from the Te side.
            interf.Temp(tempMese) = interfacce.Item(j - 2).Temp(tempMese) + interfacce.Item(j - 1).Res * (mParete.condsup.Ti(tempMese) - mParete.condsup.Te(tempMese)) * mParete.U
            interf.PressS(tempMese) = ZenvozoUtil.PressSat(interf.Temp(tempMese), 0)
        Next
        ' Pressure profile: starting at node j (1-based) with a known pressure, the code finds the
        ' lowest straight line in Sd toward either Pi at the end or a saturation pressure at some
        ' node. It fills the nodes up to that point and continues from there.
        j = 1
        While j < interfacce.Count
            interf = interfacce.Item(j - 1)
            i0 = j
            cont = 0
            SdM = 0
            For k = j To interfacce.Count - 1
                SdM += interfacce.Item(k).Sd
            Next
            ' Reference slope to Pi over the Sd of every slice after node j. A saturation point is
            ' used instead only if it gives a lower slope.
            pmin = (mParete.condsup.Pi(tempMese) - interf.Press(tempMese)) / SdM
            i2 = interfacce.Count
            ' Scans forward from j and keeps the node with the lowest slope. The scan stops after
            ' the first node already marked pCond, so a segment never passes an existing front.
            While cont = 0 And i0 < interfacce.Count
                i0 += 1
                SdM = 0
                For k = j To i0 - 1
                    SdM += interfacce.Item(k).Sd
                Next
                pval = (interfacce.Item(i0 - 1).PressS(tempMese) - interf.Press(tempMese)) / SdM
                If pval < pmin Then
                    pmin = pval
                    i2 = i0
                End If
                cont = interfacce.Item(i0 - 1).pCond
            End While
            ' If the scan stopped at a front before reaching the best node, the segment ends at
            ' that front.
            If i2 >= i0 Then i2 = i0
            ' When the segment reaches the last node, its end value is Pi; otherwise it is the
            ' saturation pressure of the chosen node.
            If i2 = interfacce.Count Then
                pr_s = mParete.condsup.Pi(tempMese)
            Else
                pr_s = interfacce.Item(i2 - 1).PressS(tempMese)
            End If
            SdM = 0
            For k = j To i2 - 1
                SdM += interfacce.Item(k).Sd
            Next
            ' Slope of the chosen segment. In Double arithmetic a zero Sd sum gives an infinite or
            ' NaN slope, not an exception.
            pval = (pr_s - interf.Press(tempMese)) / SdM
            ' Nodes j+1 to i2 get the start pressure plus slope times the Sd accumulated from j,
            ' so pressure is linear in Sd within the segment.
            For k = j + 1 To i2
                SdM = 0
                For kk = j To k - 1
                    SdM += interfacce.Item(kk).Sd
                Next
                interfacce.Item(k - 1).Press(tempMese) = interf.Press(tempMese) + pval * SdM
            Next
            ' The segment end becomes the next start; the loop ends once the last node is reached.
            j = i2
        End While

        For j = 2 To interfacce.Count
            interf = interfacce.Item(j - 1)
            ' Saturation check for every node except 0. A node at or above saturation is clipped
            ' and marked as a front. bCond is never cleared in this method, so it records any
            ' month of the run.
            If interf.Press(tempMese) >= interf.PressS(tempMese) Then
                interf.pCond = 1
                interf.bCond = True
                interf.Press(tempMese) = interf.PressS(tempMese)
            End If
        Next

        ' Mass balance, run only for inner nodes; the first and last entries keep their Gc and Ma
        ' from earlier runs.
        For j = 2 To interfacce.Count - 1

            interf = interfacce.Item(j - 1)

            If interf.pCond = 1 Then 'inizio zona del fronte di condensazione

                i0 = j
                cont = 0
                While cont = 0 And i0 > 1      'ricerca ultimo fronte di condensazione o evaporazione
                    i0 -= 1
                    cont = interfacce.Item(i0 - 1).pCond
                End While
                i1 = i0
                i0 = j
                cont = 0
                ' Next front toward the last node, or the last node itself.
                While cont = 0 And i0 < interfacce.Count
                    i0 += 1
                    cont = interfacce.Item(i0 - 1).pCond
                End While
                i2 = i0
                dpmin = 0
                ' Sd sum on the i2 side of the front (dpmin) and on the i1 side (dp).
                For k = j To i2 - 1
                    dpmin += interfacce.Item(k).Sd
                Next
                dp = 0
                For k = i1 To j - 1
                    dp += interfacce.Item(k).Sd
                Next
                ' With zero Sd on either side the gradient is undefined, so the node gets no flow
                ' for this month.
                If dpmin * dp = 0 Then
                    interf.Gc(Index) = 0
                Else
                    ' Flow equals the coefficient times the difference of the two pressure
                    ' gradients, times 86400 and the days of the data month. A positive Gc adds
                    ' mass, a negative one removes it.
                    interf.Gc(Index) = 0.000000000187 * ((interfacce.Item(i2 - 1).Press(tempMese) - interf.Press(tempMese)) / dpmin - (interf.Press(tempMese) - interfacce.Item(i1 - 1).Press(tempMese)) / dp) * 86400 * ZenvozoUtil.GiorniMese(tempMese)
                End If
                ' Mass is carried forward from the previous run month. For Index 1 this reads
                ' Ma(0), which InitInterf sets to 1 only on the wet layer's node.
                interf.Ma(Index) = interf.Ma(Index - 1) + interf.Gc(Index)
                ' If the balance goes negative, t1 records the share of the month's drying
                ' capacity beyond the stored mass. Example: Ma(Index - 1) = 2 and Gc = -3 give Ma
                ' = -1, and with 30 days t1 = 30·(-1)/(-3) = 10.
                If interf.Ma(Index) < 0 Then
                    If interf.Gc(Index) = 0 Then
                        interf.t1 = 0
                    Else
                        interf.t1 = ZenvozoUtil.GiorniMese(tempMese) * interf.Ma(Index) / interf.Gc(Index)
                    End If
                End If
                ' Mass cannot be negative. A node that dried out stops being a front, so later
                ' months' pressure segments may pass through it again.
                If interf.Ma(Index) < 0 Then
                    interf.Ma(Index) = 0
                    interf.pCond = 0
                End If
            Else 'fuori dalla zona di condensazione
                ' Nodes that are not fronts get neither flow nor stored mass for this month.
                interf.Gc(Index) = 0
                interf.Ma(Index) = 0
            End If
        Next


    End Sub

    ''' <summary>
    ''' Drying simulation over up to 120 months, starting from the mass seeded at the wall's
    ''' indBagnato layer.
    ''' </summary>
    Public Sub CalcTempoAsciug()
        Dim inter As ClsInterfaccia
        InitInterf(Parete.indBagnato, 10)
        mNrMesi = 0
        ' Months run in order, and the loop stops at the first month in which every node's Ma is
        ' zero. NrMesi then holds that run month; it stays 0 if every month keeps some mass.
        For i = 1 To 10
            For j = 1 To 12
                CalcCondMese(12 * (i - 1) + j)
                mMaMax = 0
                For Each inter In interfacce
                    If mMaMax < inter.Ma(12 * (i - 1) + j) Then mMaMax = inter.Ma(12 * (i - 1) + j)
                Next
                ' The check includes the boundary entries, whose Ma this run's mass balance does
                ' not update.
                If mMaMax = 0 Then
                    mNrMesi = 12 * (i - 1) + j
                    Exit For
                End If
            Next
            If mNrMesi > 0 Then Exit For
        Next
        ' The final maximum covers all 120 slots of every node, including slots after the stop
        ' month that this run did not fill.
        mMaMax = (From intF As ClsInterfaccia In interfacce From i As Integer In Enumerable.Range(1, 120) Select intF.Ma(i)).Max
    End Sub

    ''' <summary>
    ''' Sum of absolute differences between two vectors, compared against 0.01 as the convergence
    ''' test in CalcCond; v1 must be at least as long as v.
    ''' </summary>
    Private Function Dist(ByVal v() As Double, ByVal v1() As Double) As Double
        Dim d As Double = 0
        For i = 0 To v.GetLength(0) - 1
            d += Math.Abs(v(i) - v1(i))
        Next
        Return d
    End Function

    ''' <summary>
    ''' One-year condensation check with no wet layer: runs months 1 to 12, then classifies the
    ''' result into the wall's bCond (0 none, 1 condensing but within limits, 2 otherwise) and, if
    ''' the display month selection is automatic, fills bGrafMese.
    ''' </summary>
    Public Sub CalcCond()
        Dim i As Integer
        Dim x(), x1(), xl As Double
        Dim cod As Byte

        InitInterf()

        cod = 0

        ' Humidity-dependent slices need the iterative branch; with none present each month is
        ' solved once.
        For Each interf As ClsInterfaccia In interfacce
            If interf.bMuVar = 1 Then
                cod = 1
                Exit For
            End If
        Next

        ' x1 holds the Sd values of the previous pass, seeded from InitInterf's values at
        ' SdVar(80).
        If cod = 1 Then
            ReDim x(interfacce.Count - 1), x1(interfacce.Count - 1)
            For j As Integer = 0 To interfacce.Count - 1
                x1(j) = interfacce(j).Sd
            Next

            ' iT is the same data slot CalcCondMese derives for run month i (1 to 10, 4 to 1), so
            ' the humidity is read from the month just solved.
            For i = 1 To 12
                Dim iT As Integer
                If i <= 3 Then
                    iT = i + 9
                Else
                    iT = i - 3
                End If
                xl = 1
                ' Each month is solved repeatedly, with the variable Sd values updated from the
                ' resulting humidity, until they change by 0.01 or less in total. The converged Sd
                ' values carry over as the start for the next month.
                Do While xl > 0.01
                    CalcCondMese(i)
                    For j As Integer = 0 To interfacce.Count - 1
                        x(j) = interfacce(j).Sd
                        If interfacce(j).bMuVar = 1 Then
                            ' Relative humidity in percent at the node, the same scale as the
                            ' SdVar(80) starting value.
                            Dim ur As Double = 100 * interfacce(j).Press(iT) / interfacce(j).PressS(iT)
                            Dim matV As ClsMateriale = mParete.materiali(interfacce(j).indMat - 1)
                            ' Each slice takes its share of the layer's Sd, as in InitInterf.
                            x(j) = matV.SdVar(ur) * interfacce(j).spess / matV.Spess
                            interfacce(j).Sd = x(j)
                        End If
                    Next
                    ' Difference of the whole Sd vector between passes; fixed slices contribute
                    ' zero.
                    xl = Dist(x, x1)
                    For j = 0 To interfacce.Count - 1
                        x1(j) = x(j)
                    Next
                Loop
            Next
        Else
            For i = 1 To 12
                CalcCondMese(i)
            Next
        End If

        'Calcolo spessore di condensazione massimo
        mMaMax = (From intF As ClsInterfaccia In interfacce From mese As Integer In Enumerable.Range(1, 12) Select intF.Ma(mese)).Max
        ' MaAnno needs run month 12 empty at every node, so the yearly cycle must end dry.
        mMaAnno = Not interfacce.Any(Function(itf As ClsInterfaccia) itf.Ma(12) > 0)

        ' Result 2 covers a wall with no layers, a peak above MaLim, or mass still present at year
        ' end. Otherwise the result is 1 when anything condensed during the year and 0 when
        ' nothing did.
        If mParete.materiali.Any AndAlso mMaMax <= modPan.MaLim And mMaAnno Then
            If mMaMax > 0 Then
                mParete.bCond = 1
            Else
                mParete.bCond = 0
            End If
        Else
            mParete.bCond = 2
        End If

        If mParete.bSelGrafMese = 0 Then
            If mParete.bCond > 0 Then
                ' Builds 13 bytes with a leading zero, so position m (1 to 12) is a data slot.
                ' Position m reads run month (m + 14) Mod 12 + 1: m = 1 gives 4 and m = 10 gives
                ' 1, the inverse of the slot mapping in CalcCondMese. A month is flagged when any
                ' node has flow or stored mass.
                mParete.bGrafMese = Enumerable.Prepend(Enumerable.Range(1, 12).Select(Function(mese) Convert.ToByte(interfacce.Any(Function(itf As ClsInterfaccia) itf.Gc((mese + 14) Mod 12 + 1) <> 0 OrElse itf.Ma((mese + 14) Mod 12 + 1) > 0))), Byte.MinValue).ToArray
            Else
                ' Without condensation, slots 1, 2 and 12 are flagged and position 0 stays zero.
                mParete.bGrafMese = Enumerable.Range(0, 13).Select(Function(mese As Integer) Convert.ToByte(mese = 1 Or mese = 2 Or mese = 12)).ToArray
            End If
        End If

    End Sub

    ''' <summary>
    ''' Plots the profile of one data slot: temperature on the left area, and saturation pressure,
    ''' node pressure and relative humidity (secondary 0–100 axis) on the right. Index here is the
    ''' data slot used to fill the arrays, not the run month. It needs CalcCond or CalcTempoAsciug
    ''' to have run first.
    ''' </summary>
    Public Sub DisegnaPress(ByRef chart As DataVisualization.Charting.Chart, ByVal Index As Integer)

        Dim tempMax As Double = 0

        ' Areas, legends and series are created only on the first call for a chart. Axis limits
        ' and layer marks therefore reflect the wall as it was then, and later calls only rescale
        ' the Y axes and replace the points.
        If Not chart.ChartAreas.Cast(Of DataVisualization.Charting.ChartArea).Any Then
            Dim area As New DataVisualization.Charting.ChartArea With {.Position = New DataVisualization.Charting.ElementPosition(0, 25, 50, 75)}
            With area.AxisY
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Interval = 5
                .Minimum = 0
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .MajorTickMark.Enabled = False
                .LabelStyle.Format = "F0"
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7, FontStyle.Regular)
            End With
            With area.AxisX
                .Title = "Spessore [cm]"
                .TitleFont = New Font("MS Sans Serif", 7.5F, FontStyle.Regular)
                .TitleAlignment = StringAlignment.Far
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Minimum = 0
                ' The X axis spans the full wall thickness in cm, all layers included.
                .Maximum = Parete.materiali.Sum(Function(x) x.Spess * 100)
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = False
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7, FontStyle.Regular)
                tempMax = 0
                For Each mat As ClsMateriale In Parete.materiali
                    ' Each layer's start gets a label spanning ±2 cm and a vertical strip line;
                    ' the loop advances by each layer's thickness in metres, and positions are
                    ' converted to cm.
                    .CustomLabels.Add(tempMax * 100 - 2, tempMax * 100 + 2, (tempMax * 100).ToString("0"))
                    .StripLines.Add(New DataVisualization.Charting.StripLine With {.IntervalOffset = (tempMax * 100), .BorderColor = Color.Gray, .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid})
                    tempMax += mat.Spess
                Next
                .CustomLabels.Add(.Maximum - 2, .Maximum + 2, (.Maximum).ToString("0"))
                ' The closing line sits 0.01 cm inside the maximum so it falls within the axis
                ' range.
                .StripLines.Add(New DataVisualization.Charting.StripLine With {.IntervalOffset = area.AxisX.Maximum - 0.01, .BorderColor = Color.Gray, .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid})
            End With
            ' The right area repeats the left area's X axis layout, so both plots share layer
            ' positions.
            Dim area2 As New DataVisualization.Charting.ChartArea With {.Position = New DataVisualization.Charting.ElementPosition(50, 25, 50, 75)}
            With area2.AxisY
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Minimum = 0
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .MajorTickMark.Enabled = False
                .LabelStyle.Format = "F0"
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7, FontStyle.Regular)
            End With
            ' Secondary axis for relative humidity in percent, drawn in red to match the humidity
            ' series.
            With area2.AxisY2
                .Enabled = DataVisualization.Charting.AxisEnabled.True
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Interval = 20
                .Minimum = 0
                .Maximum = 100
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = False
                .LabelStyle.Format = "F0"
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7, FontStyle.Regular)
                .LabelStyle.ForeColor = Color.Red
            End With
            With area2.AxisX
                .Title = "Spessore [cm]"
                .TitleFont = New Font("MS Sans Serif", 7.5F, FontStyle.Regular)
                .TitleAlignment = StringAlignment.Far
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Minimum = 0
                .Maximum = Parete.materiali.Sum(Function(x) x.Spess * 100)
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = False
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7, FontStyle.Regular)
                .CustomLabels.Clear()
                tempMax = 0
                For Each mat As ClsMateriale In Parete.materiali
                    .CustomLabels.Add(tempMax * 100 - 2, tempMax * 100 + 2, (tempMax * 100).ToString("0"))
                    .StripLines.Add(New DataVisualization.Charting.StripLine With {.IntervalOffset = (tempMax * 100), .BorderColor = Color.Gray, .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid})
                    tempMax += mat.Spess
                Next
                .CustomLabels.Add(.Maximum - 2, .Maximum + 2, (.Maximum).ToString("0"))
                .StripLines.Add(New DataVisualization.Charting.StripLine With {.IntervalOffset = area.AxisX.Maximum - 0.01, .BorderColor = Color.Gray, .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid})
            End With
            chart.ChartAreas.Add(area)
            chart.ChartAreas.Add(area2)

            chart.Legends.Add(New DataVisualization.Charting.Legend With {.Docking = DataVisualization.Charting.Docking.Top,
                                                                          .IsDockedInsideChartArea = False,
                                                                          .Position = New DataVisualization.Charting.ElementPosition(-25, 0, 80, 10),
                                                                          .Font = New Font("MS Sans Serif", 7.5F)})
            chart.Legends.Add(New DataVisualization.Charting.Legend With {.Docking = DataVisualization.Charting.Docking.Top,
                                                                          .IsDockedInsideChartArea = False,
                                                                          .LegendStyle = DataVisualization.Charting.LegendStyle.Column,
                                                                          .Position = New DataVisualization.Charting.ElementPosition(38, 0, 70, 25),
                                                                          .Font = New Font("MS Sans Serif", 7.5F),
                                                                          .TextWrapThreshold = 0})

            With chart.Series
                ZenvozoGraf.AddSerie(chart, "serieTemp", Color.Black, "Temperatura [°C]", 2, DataVisualization.Charting.ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(chart, "seriePressS", Color.Green, "Pressione di saturazione [Pa]", 2, DataVisualization.Charting.ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(chart, "seriePress", Color.Black, "Pressione nell'interfaccia [Pa]", 2, DataVisualization.Charting.ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(chart, "serieUR", Color.Red, "Umidità relativa [%]", 2, DataVisualization.Charting.ChartDashStyle.Solid)

                .Item("serieTemp").ChartArea = area.Name
                .Item("serieTemp").Legend = chart.Legends.First.Name
                .Item("seriePressS").ChartArea = area2.Name
                .Item("seriePressS").Legend = chart.Legends.Last.Name
                .Item("seriePress").ChartArea = area2.Name
                .Item("seriePress").Legend = chart.Legends.Last.Name
                .Item("serieUR").ChartArea = area2.Name
                .Item("serieUR").Legend = chart.Legends.Last.Name
                .Item("serieUR").YAxisType = DataVisualization.Charting.AxisType.Secondary
            End With
        End If
        Dim area1 = chart.ChartAreas.Item(0)
        Dim area3 = chart.ChartAreas.Item(1)

        ' Temperature maximum: for each node, the first multiple of 5 above Temp + 1, then the
        ' largest over all nodes. A peak of 18.3 gives 20. First throws if no multiple in the
        ' range qualifies.
        Dim cmin As Integer = interfacce.Max(Function(intF As ClsInterfaccia) _
                                                 Enumerable.Range(0, 8760).Select(Function(i As Integer) i * 5) _
                                                 .First(Function(p As Integer) p > intF.Temp(Index) + 1))
        area1.AxisY.Maximum = (cmin)
        ' Pressure maximum: the first multiple of 500 above PressS + 100 for each node. A PressS
        ' of 2337 gives 2500, split into 5 intervals of 500.
        Dim Pmin As Integer = interfacce.Max(Function(intF As ClsInterfaccia) _
                                                 Enumerable.Range(0, 8760).Select(Function(i As Integer) i * 500) _
                                                 .First(Function(p As Integer) p > intF.PressS(Index) + 100))
        area3.AxisY.Interval = Pmin / 5
        area3.AxisY.Maximum = (Pmin)

        ' Points are cleared on every call so each plot shows a single month.
        chart.Series.ToList.ForEach(Sub(serie As DataVisualization.Charting.Series)
                                        serie.Points.Clear()
                                    End Sub)
        Dim mTot As Double = Enumerable.Take(Parete.materiali, CInt(Parete.Bvent)).Sum(Function(m) m.Spess)
        ' Points sit at the cumulative thickness at the end of each slice; entry 0 has zero
        ' thickness, so the first point is at the thickness of the layers left out.
        For Each interf As ClsInterfaccia In interfacce
            mTot += interf.spess
            chart.Series.Item("serieTemp").Points.AddXY(mTot * 100, interf.Temp(Index))
            chart.Series.Item("seriePressS").Points.AddXY(mTot * 100, interf.PressS(Index))
            chart.Series.Item("seriePress").Points.AddXY(mTot * 100, interf.Press(Index))
            ' Humidity uses Press / PressS as a fraction scaled to percent, with 0 for a node
            ' whose saturation pressure is zero.
            chart.Series.Item("serieUR").Points.AddXY(mTot * 100, If(interf.PressS(Index) = 0, 0, interf.Press(Index) / interf.PressS(Index)) * 100)
        Next
    End Sub

    ''' <summary>
    ''' Plots the stored mass of every node that has been a front during the run over the 12 months,
    ''' in g/m² (Ma times 1000).
    ''' </summary>
    Public Sub DisegnaCond(ByRef chart As DataVisualization.Charting.Chart)

        If Not chart.ChartAreas.Cast(Of DataVisualization.Charting.ChartArea).Any Then
            Dim area As New DataVisualization.Charting.ChartArea
            With area.AxisY
                .Title = "[g/m²]"
                .TitleAlignment = StringAlignment.Far
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                ' Y interval is the power of ten below the peak in g/m², and the maximum rounds up
                ' to it. Example: MaMax 0.0347 gives 34.7, Log10 1.54, interval 10, maximum 40.
                .Interval = 10 ^ Math.Floor(Math.Log10(MaMax * 1000))
                .Minimum = 0
                .Maximum = Math.Ceiling(MaMax * 1000 / .Interval) * .Interval
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.None
                .LabelStyle.Font = New Font("MS Sans Serif", 7.5F, FontStyle.Regular)
            End With
            With area.AxisX
                .Title = "[Mesi]"
                .TitleAlignment = StringAlignment.Far
                .Interval = 1
                .Minimum = 1
                .Maximum = 12
                .MajorGrid.Enabled = True
                .MajorGrid.Interval = 1
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .MajorGrid.LineWidth = 1
                For i = 1 To 12
                    ' Label i shows month (i + 8) Mod 12 + 1: i = 1 gives 10 and i = 4 gives 1,
                    ' the same order as the data slots for run months 1 to 12.
                    .CustomLabels.Add(i - 0.5, i + 0.5, StrConv(Globalization.DateTimeFormatInfo.CurrentInfo.GetAbbreviatedMonthName((i + 8) Mod 12 + 1), VbStrConv.ProperCase))
                Next
            End With
            chart.ChartAreas.Add(area)

            chart.Legends.Add(New DataVisualization.Charting.Legend With {.Docking = DataVisualization.Charting.Docking.Right,
                                                                          .LegendStyle = DataVisualization.Charting.LegendStyle.Column})
        End If

        chart.Series.Clear()
        ' Skip(1) drops entry 0; all later entries are candidates, and only those with bCond set
        ' get a series.
        For Each interf As ClsInterfaccia In interfacce.Skip(1).Take(interfacce.Count - 1).Where(Function(x As ClsInterfaccia) x.bCond)
            Dim Index As Integer = interfacce.IndexOf(interf)
            Dim Name As String
            If Index = 0 Then
                Name = "Superficie esterna"
            ElseIf Index = interfacce.Count - 1 Then
                Name = "Superficie interna"
            Else
                Name = String.Format("Interfaccia {0}", Index)
            End If
            ZenvozoGraf.AddSerie(chart, String.Format("serie{0}", Index), ZenvozoGraf.Colori(Index), Name, 1, DataVisualization.Charting.ChartDashStyle.Solid)
            For mese As Integer = 1 To 12
                ' (mese + 11) Mod 12 + 1 equals mese for 1 to 12 (mese = 1 gives 12 Mod 12 + 1 =
                ' 1), so the points follow run months 1 to 12.
                chart.Series.Cast(Of DataVisualization.Charting.Series).Last.Points.AddXY(mese, 1000 * interf.Ma((mese + 11) Mod 12 + 1))
            Next mese
        Next
    End Sub

    ''' <summary>
    ''' Plots stored mass over the drying simulation for each inner node that has been a front, from
    ''' run month 0 up to NrMesi, or up to 120 when drying was not reached.
    ''' </summary>
    Public Sub DisegnaAsciug(ByRef chart As DataVisualization.Charting.Chart)
        Dim Nanni As Integer

        If Not chart.ChartAreas.Cast(Of DataVisualization.Charting.ChartArea).Any Then
            chart.Titles.Add("Grafico dell'umidità intrappolata [g/m²]")
            Dim area As New DataVisualization.Charting.ChartArea

            With area.AxisY
                .Title = "[g/m²]"
                .TitleAlignment = StringAlignment.Far
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                .Interval = 10 ^ Math.Floor(Math.Log10(MaMax * 1000))
                .Maximum = Math.Ceiling(MaMax * 1000 / .Interval) * .Interval
                .Minimum = 0
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            End With
            With area.AxisX
                .TitleAlignment = StringAlignment.Far
                .Minimum = 0
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .MajorGrid.LineWidth = 1
            End With
            chart.ChartAreas.Add(area)

            chart.Legends.Add(New DataVisualization.Charting.Legend With {.Docking = DataVisualization.Charting.Docking.Right,
                                                                          .LegendStyle = DataVisualization.Charting.LegendStyle.Column})
        End If
        chart.ChartAreas.Item(0).AxisX.CustomLabels.Clear()
        Nanni = NrMesi
        If Nanni = 0 Then Nanni = 120
        ' Spans shorter than 24 months are labelled per month; longer ones get a grid every 12
        ' months and labels 0 to 10 centred ±6 months around each year mark.
        If Nanni < 24 Then
            chart.ChartAreas.Item(0).AxisX.Title = "[Mesi]"
            chart.ChartAreas.Item(0).AxisX.Maximum = Nanni
            chart.ChartAreas.Item(0).AxisX.Interval = 1
            chart.ChartAreas.Item(0).AxisX.MajorGrid.Interval = 1
        Else
            chart.ChartAreas.Item(0).AxisX.Title = "[Anni]"
            chart.ChartAreas.Item(0).AxisX.Maximum = Nanni
            chart.ChartAreas.Item(0).AxisX.Interval = 12
            chart.ChartAreas.Item(0).AxisX.MajorGrid.Interval = 12
            For i As Integer = 0 To 10
                chart.ChartAreas.Item(0).AxisX.CustomLabels.Add(i * 12 - 6, i * 12 + 6, i.ToString)
            Next

        End If

        chart.Series.Clear()

        ' Only inner nodes are plotted: the first and last entries are skipped.
        For Each interf As ClsInterfaccia In interfacce.Skip(1).Take(interfacce.Count - 2).Where(Function(x As ClsInterfaccia) x.bCond)
            Dim Index As Integer = interfacce.IndexOf(interf)
            ZenvozoGraf.AddSerie(chart, String.Format("serie{0}", Index), ZenvozoGraf.Colori(Index), String.Format("Interfaccia {0}", Index), 1, DataVisualization.Charting.ChartDashStyle.Solid)
            ' Point 0 shows Ma(0), the seeded starting mass.
            For i As Integer = 0 To Nanni
                chart.Series.Cast(Of DataVisualization.Charting.Series).Last.Points.AddXY(i, interf.Ma(i) * 1000)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Fills a 24-row grid with two rows per month: saturation pressure, then actual pressure, with
    ''' one column per node from Pe to Pi. The second row of each pair is coloured by the sign of
    ''' that month's flow.
    ''' </summary>
    Public Sub ScriviPress(ByRef grd As DataGridView)
        Dim it As Integer
        Dim ic As Integer
        Dim t As Integer
        Dim riga As Integer
        Dim w As Integer
        Dim h As Integer
        Dim interf As ClsInterfaccia


        With grd

            .Columns.Clear()

            .Columns.Add("ColPressEst", "Pe")
            .Columns(0).DefaultCellStyle.Format = "F0"
            .Columns(0).Frozen = True
            .Columns(0).ReadOnly = True
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Inner node columns are numbered 1 to Count - 2, so the grid has exactly as many
            ' columns as interfacce has entries.
            For t = 1 To interfacce.Count - 2
                .Columns.Add(String.Format("ColInterf{0}", t), String.Format("Interf.{0}{1}", vbCrLf, t))
                .Columns(t).DefaultCellStyle.Format = "F0"
                .Columns(t).ReadOnly = True
                .Columns(t).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(t).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .Columns.Add("ColPressInt", "Pi")
            .Columns(.Columns.Count - 1).DefaultCellStyle.Format = "F0"
            .Columns(.Columns.Count - 1).ReadOnly = True
            .Columns(.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable

            .Rows.Add(24)
            For t = 0 To 22 Step 2
                ' Header rows are the even rows; t / 2 + 9 gives months 10, 11, 12, 1 … 9, the
                ' same order as the data slots.
                .Rows(t).HeaderCell.Value = ZenvozoUtil.Mese((t / 2 + 9) Mod 12 + 1)
            Next


        End With
        With grd
            ' Equal widths from the space left after column 0, capped at 60 pixels; the Integer
            ' assignment rounds the quotient.
            w = (.ClientSize.Width - .Columns(0).Width) / (.Columns.Count - 1)
            If w > 60 Then w = 60
            For ic = 0 To .Columns.Count - 1
                .Columns(ic).Width = w
            Next
            h = (.ClientSize.Height - .ColumnHeadersHeight) / 24
            For ir = 0 To 23
                .Rows(ir).Height = h
            Next
        End With

        With grd
            For it = 0 To 11
                ' t is the data slot for run month it + 1, so values are read by slot while Gc
                ' below is read by run month.
                If it < 3 Then
                    t = it + 10
                Else
                    t = it - 2
                End If
                interf = interfacce.Item(0)
                riga = 2 * it
                For ic = 1 To interfacce.Count
                    interf = interfacce.Item(ic - 1)
                    .Rows(riga).Cells(ic - 1).Value = interf.PressS(t)
                    .Rows(riga + 1).Cells(ic - 1).Value = interf.Press(t)
                Next
                riga += 1
                For ic = 2 To interfacce.Count
                    interf = interfacce.Item(ic - 1)
                    ' The first column, node 0, is never coloured. Yellow marks a gain, cyan a
                    ' loss and grey no flow.
                    If interf.Gc(it + 1) > 0 Then
                        .Rows(riga).Cells(ic - 1).Style.BackColor = Color.Yellow
                    ElseIf interf.Gc(it + 1) < 0 Then
                        .Rows(riga).Cells(ic - 1).Style.BackColor = Color.Cyan
                    Else
                        .Rows(riga).Cells(ic - 1).Style.BackColor = Color.LightGray
                    End If

                Next
            Next
            .CurrentCell = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the results grid with three columns (flow, stored mass, drying days) for each node
    ''' whose MaMax is positive. The first 12 rows must already exist; they get run months 1 to 12.
    ''' With bAsciug, one row per later year (2 to 10) shows that year's 12th run month.
    ''' </summary>
    Public Sub ScriviCond(ByRef grd As DataGridView, Optional ByVal bAsciug As Boolean = False)
        Dim interf As ClsInterfaccia
        Dim t As Integer
        Dim i, ic As Integer
        Dim Nanni As Integer
        Dim n As Integer
        Dim t12 As Integer

        With grd
            ' Column 0 is kept, so any row header or label column the caller set up survives the
            ' rebuild.
            For n = .Columns.Count To 2 Step -1 'elimina tutte le colonne eccetto la prima
                .Columns.RemoveAt(n - 1)
            Next
            If bAsciug Then
                ' Rows beyond 12 are removed first so the yearly rows can be added afresh after
                ' them.
                For i = .RowCount - 1 To 12 Step -1 'elimina tutte le righe eccetto le prime 12
                    .Rows.RemoveAt(i)
                Next
                t12 = 0
                If t12 = 0 Then
                    Nanni = 10
                Else
                    Nanni = CInt(Fix(t12 / 12))
                    If Nanni > 0 Then t12 -= Nanni * 12
                End If

                ' Row 10 + i holds year i, so year 2 lands on the 13th row, right after the
                ' monthly ones.
                For i = 2 To Nanni
                    .Rows.Add()
                    .Rows(10 + i).HeaderCell.Value = String.Format("Settembre {0}", i)
                Next

                If t12 > 0 Then
                    If t12 < 3 Then
                        t = t12 + 10
                    Else
                        t = t12 - 2
                    End If
                    .Rows.Add()
                    .Rows.Item(.Rows.Count - 1).HeaderCell.Value = String.Format("{0} {1}", ZenvozoUtil.Mese(t), Nanni + 1)
                End If

            End If

            For i = 1 To interfacce.Count
                interf = interfacce.Item(i - 1)
                If interf.MaMax > 0 Then
                    If i = 1 Then
                        .Columns.Add(String.Format("Interfaccia{0}", i), String.Format("Sup.est.{0}g [g/m²s]", vbCrLf))
                    ElseIf i = interfacce.Count Then
                        .Columns.Add(String.Format("Interfaccia{0}", i), String.Format("Sup.int.{0}g [g/m²s]", vbCrLf))
                    Else
                        .Columns.Add(String.Format("Interfaccia{0}", i), String.Format("Interf. {0}{1}g [g/m²s]", i - 1, vbCrLf))
                    End If
                    .Columns(String.Format("Interfaccia{0}", i)).DefaultCellStyle.Format = "F1"
                    .Columns.Add(String.Format("CondAcc{0}", i), "Ma [g/m²]")
                    .Columns(String.Format("CondAcc{0}", i)).DefaultCellStyle.Format = "F1"
                    .Columns.Add(String.Format("Giorni{0}", i), "Giorni [-]")
                    .Columns(String.Format("Giorni{0}", i)).DefaultCellStyle.Format = "F1"
                    For ic = 1 To 12
                        ' Flow and mass are shown ×1000 in g/m². Yellow flow means a gain, cyan a
                        ' loss, white none.
                        .Rows(ic - 1).Cells(String.Format("Interfaccia{0}", i)).Value = 1000 * interf.Gc(ic)
                        If interf.Gc(ic) <> 0 Then
                            If interf.Gc(ic) > 0 Then
                                .Rows(ic - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Yellow
                            Else
                                .Rows(ic - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Cyan
                            End If
                        Else
                            .Rows(ic - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.White
                        End If

                        .Rows(ic - 1).Cells(String.Format("CondAcc{0}", i)).Value = 1000 * interf.Ma(ic)
                        If interf.Ma(ic) > 0 Then
                            ' Mass above 0.5 (500 g/m² as shown) turns red, any smaller positive
                            ' mass yellow.
                            If interf.Ma(ic) > 0.5 Then
                                .Rows(ic - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Red
                            Else
                                .Rows(ic - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Yellow
                            End If
                        Else
                            .Rows(ic - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.White
                        End If
                        ' Drying days appear only in the month where the mass falls from positive
                        ' to zero. t1 holds a single value per node, the last one CalcCondMese
                        ' wrote, so every such row shows the same figure.
                        If interf.Ma(ic) = 0 And interf.Ma(ic - 1) > 0 Then
                            .Rows(ic - 1).Cells(String.Format("Giorni{0}", i)).Value = interf.t1
                        Else
                            .Rows(ic - 1).Cells(String.Format("Giorni{0}", i)).Value = Nothing
                        End If
                    Next
                    If bAsciug Then
                        For ic = 2 To Nanni
                            ' Each yearly row reads run month ic·12, the last month of year ic.
                            .Rows(10 + ic).Cells(String.Format("Interfaccia{0}", i)).Value = 1000 * interf.Gc(ic * 12)
                            If interf.Gc(ic * 12) <> 0 Then
                                If interf.Gc(ic * 12) > 0 Then
                                    .Rows(10 + ic).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Yellow
                                Else
                                    .Rows(10 + ic).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Cyan
                                End If
                            Else
                                .Rows(10 + ic).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.White
                            End If

                            .Rows(10 + ic).Cells(String.Format("CondAcc{0}", i)).Value = 1000 * interf.Ma(ic * 12)
                            If interf.Ma(ic * 12) > 0 Then
                                If interf.Ma(ic * 12) > 0.5 Then
                                    .Rows(10 + ic).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Red
                                Else
                                    .Rows(10 + ic).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Yellow
                                End If
                            Else
                                .Rows(10 + ic).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.White
                            End If
                            If interf.Ma(ic * 12) = 0 And interf.Ma(ic * 12 - 1) > 0 Then
                                .Rows(10 + ic).Cells(String.Format("Giorni{0}", i)).Value = interf.t1
                            Else
                                .Rows(10 + ic).Cells(String.Format("Giorni{0}", i)).Value = Nothing
                            End If
                        Next
                        If t12 > 0 Then
                            .Rows(.RowCount - 1).Cells(String.Format("Interfaccia{0}", i)).Value = 1000 * interf.Gc(t12)
                            If interf.Gc(t12) <> 0 Then
                                If interf.Gc(t12) > 0 Then
                                    .Rows(.RowCount - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Yellow
                                Else
                                    .Rows(.RowCount - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.Cyan
                                End If
                            Else
                                .Rows(.RowCount - 1).Cells(String.Format("Interfaccia{0}", i)).Style.BackColor = Color.White
                            End If

                            .Rows(.RowCount - 1).Cells(String.Format("CondAcc{0}", i)).Value = 1000 * interf.Ma(t12)
                            If interf.Ma(t12) > 0 Then
                                If interf.Ma(t12) > 0.5 Then
                                    .Rows(.RowCount - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Red
                                Else
                                    .Rows(.RowCount - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Yellow
                                End If
                            Else
                                .Rows(.RowCount - 1).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.White
                            End If
                            If interf.Ma(t12) = 0 And interf.Ma(t12 - 1) > 0 Then
                                .Rows(.RowCount - 1).Cells(String.Format("Giorni{0}", i)).Value = interf.t1
                            Else
                                .Rows(.RowCount - 1).Cells(String.Format("Giorni{0}", i)).Value = Nothing
                            End If
                        End If
                    Else
                        ' In the one-year case, mass left at run month 12 colours that row's mass
                        ' cell red, matching the MaAnno test.
                        If interf.Ma(12) > 0 Then .Rows(11).Cells(String.Format("CondAcc{0}", i)).Style.BackColor = Color.Red
                    End If
                End If
            Next
            ' Column 0 keeps its own width and alignment.
            For i = 1 To .Columns.Count - 1
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(i).Width = 60
            Next
        End With


    End Sub

    ''' <summary>
    ''' Draws node markers onto the picture box's existing bitmap: a drop image for each inner node
    ''' that has been a front, and a vertical line for every other inner node, each with its number
    ''' beneath. pic.Image must already hold a Bitmap.
    ''' </summary>
    Public Sub GraficoInterfacce(ByRef pic As PictureBox)
        Dim bmp As System.Drawing.Bitmap = CType(pic.Image, System.Drawing.Bitmap)
        Dim gr As Graphics
        Dim fnt As New System.Drawing.Font("MS Sans Serif", 8)
        Dim tv As Single
        Dim bmdrop As System.Drawing.Bitmap
        Dim sfx, sfx0, sfy, sfy0 As Single
        Dim x, y As Single

        gr = Graphics.FromImage(bmp)

        y = 10
        ' Drawing band: from y = 10 down to 15 pixels above the bottom edge; horizontally a 10 px
        ' left margin and 20 px right margin map the full wall thickness.
        sfy0 = pic.Height - 20 + 5
        ' Node positions start after SpessFuoriInterc and then advance by each slice's thickness,
        ' so a node sits at the end of its slice.
        x = 10 + Parete.SpessFuoriInterc * (pic.Width - 10 - 20) / Parete.Spess
        sfx0 = x
        For j = 2 To interfacce.Count - 1
            Dim itf As ClsInterfaccia = interfacce(j - 1)
            x = sfx0 + itf.spess * (pic.Width - 10 - 20) / Parete.Spess
            sfx0 = x
            If itf.bCond Then
                bmdrop = My.Resources.drop
                ' sfx0 already equals x here, so the drop is centred horizontally on the node and
                ' vertically in the band.
                sfx = (x + sfx0 - bmdrop.Width) / 2
                sfy = (y + sfy0 - bmdrop.Height) / 2
                tv = itf.MaMax / MaMax
                gr.DrawImage(bmdrop, sfx, sfy)
                bmdrop.Dispose()
            Else
                gr.DrawLine(Pens.Black, x, y, sfx0, sfy0)
            End If
            ' Labels run from 1, matching the Interf. numbering of the grids.
            gr.DrawString((j - 1).ToString, fnt, System.Drawing.Brushes.Black, x - 4, sfy0 + 3)

        Next
        gr.Flush()
        pic.Image = bmp
        gr.Dispose()
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Marks the wet layer with a red vertical line at half its thickness, the position of the
    ''' seeded front that InitInterf builds; nothing is drawn when indBagnato is 0.
    ''' </summary>
    Public Sub GraficoBagnato(ByRef pic As PictureBox)

        If Not Parete.indBagnato = 0 Then
            Dim bmp As System.Drawing.Bitmap = CType(pic.Image, System.Drawing.Bitmap)
            Dim gr As Graphics
            Dim pnw As New Pen(Color.Red, 2)
            Dim sfx, sfx0, sfy0 As Single
            Dim x As Double
            Dim y As Single

            gr = Graphics.FromImage(bmp)
            y = 10
            sfy0 = pic.Height - 20 + 5
            ' Thickness of the layers before the wet one, plus half of it. Layers of 0.1, 0.2 and
            ' 0.3 m with indBagnato 2 give 0.1 + 0.1 = 0.2 m.
            x = Enumerable.Take(Parete.materiali, Parete.indBagnato - 1).Sum(Function(m) m.Spess) + 0.5 * Parete.materiali(Parete.indBagnato - 1).Spess

            ' Same horizontal scale as GraficoInterfacce, but measured from the left margin
            ' without the SpessFuoriInterc offset.
            sfx = 10 + x * (pic.Width - 10 - 20) / Parete.Spess
            sfx0 = sfx

            gr.DrawLine(pnw, sfx, y, sfx0, sfy0)
            gr.Flush()
            pic.Image = bmp
            gr.Dispose()
            pnw.Dispose()
        End If
    End Sub

End Class
