' Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's throws NotImplementedException): the Chart control, a plain System.Drawing renderer.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Draws Line and Column series with titles, legends, axes (automatic or set range and interval,
    ''' secondary Y axis, titles, custom labels, strip lines, grid) in chart areas laid out one under
    ''' the other or by Position, on screen and into SaveImage.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Friend Shared ReadOnly DefaultFont8 As New Font(FontFamily.GenericSansSerif, 8)
        Private Shared ReadOnly TitleFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105)}

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Titles As New TitleCollection
        ' Screen position of every point drawn by the last OnPaint, for HitTest.
        Private mHits As New List(Of Tuple(Of PointF, Series, Integer))

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me, "ChartArea")
            Series = New ChartNamedElementCollection(Of Series)(Me, "Series")
            Legends = New ChartNamedElementCollection(Of Legend)(Me, "Legend")
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(300, 300)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim hits As New List(Of Tuple(Of PointF, Series, Integer))
            Render(e.Graphics, ClientSize, hits)
            mHits = hits
        End Sub

        ''' <summary>
        ''' format is ignored and the image is always written as PNG, whereas the library writes the
        ''' requested format.
        ''' </summary>
        Public Sub SaveImage(stream As Stream, format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height)), g = Graphics.FromImage(bmp)
                Render(g, bmp.Size, Nothing)
                bmp.Save(stream, ImageFormat.Png)
            End Using
        End Sub
        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Using fs As New FileStream(imageFileName, FileMode.Create)
                SaveImage(fs, format)
            End Using
        End Sub

        ''' <summary>The data point drawn nearest to (x, y), within 5 pixels; otherwise ChartElementType.Nothing.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            ' Only the points recorded by the last OnPaint are tested. Titles, legends, axes and
            ' the plot area never give a hit here, unlike the library's HitTest, which also
            ' reports those element types.
            Dim best = mHits.Where(Function(h) Math.Abs(h.Item1.X - x) <= 5 AndAlso Math.Abs(h.Item1.Y - y) <= 5) _
                            .OrderBy(Function(h) Math.Abs(h.Item1.X - x) + Math.Abs(h.Item1.Y - y)).FirstOrDefault
            If best Is Nothing Then Return New HitTestResult
            Return New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = best.Item2, .PointIndex = best.Item3}
        End Function

        Private Function ColorOf(s As Series) As Color
            Return If(s.Color.IsEmpty, Palette(Series.IndexOf(s) Mod Palette.Length), s.Color)
        End Function
        Private Function AreaOf(s As Series) As ChartArea
            Return If(ChartAreas.FirstOrDefault(Function(a) a.Name = s.ChartArea), ChartAreas.FirstOrDefault)
        End Function
        Private Function LegendOf(s As Series) As Legend
            Return If(Legends.FirstOrDefault(Function(l) l.Name = s.Legend), Legends.FirstOrDefault)
        End Function

        Private Sub Render(g As Graphics, size As Size, hits As List(Of Tuple(Of PointF, Series, Integer)))
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim full As New RectangleF(0, 0, size.Width, size.Height)
            Dim rc = RectangleF.Inflate(full, -4, -4)
            For Each t In Titles.Where(Function(x) x.Text <> "")
                Dim h = g.MeasureString(t.Text, TitleFont).Height
                g.DrawString(t.Text, TitleFont, Brushes.Black, rc.X + (rc.Width - g.MeasureString(t.Text, TitleFont).Width) / 2, rc.Y)
                rc.Y += h : rc.Height -= h
            Next
            For Each lg In Legends.Where(Function(l) l.Enabled)
                Dim items = Series.Where(Function(s) s.IsVisibleInLegend AndAlso LegendOf(s) Is lg).ToList
                If items.Count = 0 Then Continue For
                Dim box As RectangleF
                If Not lg.Position.Auto Then
                    box = lg.Position.InRect(full)
                Else
                    Dim sz = DrawLegend(g, lg, items, rc.Width, Nothing)
                    Select Case lg.Docking
                        Case Docking.Top
                            box = New RectangleF(rc.X, rc.Y, rc.Width, sz.Height) : rc.Y += sz.Height : rc.Height -= sz.Height
                        Case Docking.Bottom
                            box = New RectangleF(rc.X, rc.Bottom - sz.Height, rc.Width, sz.Height) : rc.Height -= sz.Height
                        Case Else
                            box = New RectangleF(rc.Right - sz.Width, rc.Y, sz.Width, rc.Height) : rc.Width -= sz.Width
                    End Select
                End If
                DrawLegend(g, lg, items, box.Width, box)
            Next
            Dim autoAreas = ChartAreas.Where(Function(a) a.Position.Auto).ToList
            For Each a In ChartAreas
                Dim r = a.Position.InRect(full)
                If a.Position.Auto Then
                    Dim h = rc.Height / autoAreas.Count
                    r = New RectangleF(rc.X, rc.Y + autoAreas.IndexOf(a) * h, rc.Width, h)
                End If
                DrawArea(g, a, r, hits)
            Next
        End Sub

        ''' <summary>Measures the legend items (one per line, or flowing in rows for LegendStyle.Row) and draws them centred in box when given.</summary>
        Private Function DrawLegend(g As Graphics, lg As Legend, items As List(Of Series), maxWidth As Single, box As RectangleF?) As SizeF
            Dim lh = lg.Font.GetHeight(g) + 4
            Dim lines As New List(Of List(Of Tuple(Of Series, Single)))
            Dim widths As New List(Of Single)
            For Each s In items
                Dim w = 26 + g.MeasureString(If(s.LegendText <> "", s.LegendText, s.Name), lg.Font).Width
                ' Legend text is never wrapped, because TextWrapThreshold is not read, unlike the
                ' library. A Row legend starts a new row only when the next item would pass
                ' maxWidth.
                If lines.Count = 0 OrElse lg.LegendStyle = LegendStyle.Column OrElse widths.Last + w > maxWidth Then
                    lines.Add(New List(Of Tuple(Of Series, Single))) : widths.Add(0)
                End If
                lines.Last.Add(Tuple.Create(s, w)) : widths(widths.Count - 1) += w
            Next
            Dim size As New SizeF(widths.Max + 8, lines.Count * lh + 4)
            If box.HasValue Then
                Dim b = box.Value
                Dim y = b.Y + Math.Max(0, (b.Height - size.Height) / 2) + 2
                For i = 0 To lines.Count - 1
                    Dim x = b.X + (b.Width - If(lg.LegendStyle = LegendStyle.Column, widths.Max, widths(i))) / 2
                    For Each it In lines(i)
                        Dim s = it.Item1
                        Using br As New SolidBrush(ColorOf(s)), pen As New Pen(ColorOf(s), Math.Max(1, s.BorderWidth))
                            If s.ChartType = SeriesChartType.Line Then g.DrawLine(pen, x + 2, y + lh / 2, x + 20, y + lh / 2) Else g.FillRectangle(br, x + 6, y + lh / 2 - 5, 10, 10)
                        End Using
                        g.DrawString(If(s.LegendText <> "", s.LegendText, s.Name), lg.Font, Brushes.Black, x + 24, y + 2)
                        x += it.Item2
                    Next
                    y += lh
                Next
            End If
            Return size
        End Function

        Private Sub DrawArea(g As Graphics, a As ChartArea, r As RectangleF, hits As List(Of Tuple(Of PointF, Series, Integer)))
            Dim ss = Series.Where(Function(s) AreaOf(s) Is a).ToList
            Dim sec = ss.Where(Function(s) s.YAxisType = AxisType.Secondary).ToList
            Dim cols = ss.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList
            Dim useY2 = a.AxisY2.Enabled = AxisEnabled.True OrElse sec.Any
            ' Points given a text X (SetValueXY("gen", ...)) are placed at 1, 2, 3... and labelled with it.
            Dim catSeries = ss.FirstOrDefault(Function(s) s.Points.Any(Function(pt) pt.AxisLabel <> ""))
            Dim xOf = Function(s As Series, i As Integer) If(catSeries IsNot Nothing, i + 1, s.Points(i).XValue)
            Dim ys = Function(l As IEnumerable(Of Series)) l.SelectMany(Function(s) s.Points.Select(Function(pt) pt.YValues(0)))
            Dim sx As New Scale(a.AxisX, ss.SelectMany(Function(s) Enumerable.Range(0, s.Points.Count).Select(Function(i) CDbl(xOf(s, i)))), False, If(cols.Any OrElse catSeries IsNot Nothing, 0.5, 0))
            Dim sy As New Scale(a.AxisY, ys(ss.Except(sec)), True, 0)
            Dim sy2 As New Scale(a.AxisY2, ys(sec), True, 0)
            Dim lx = Labels(a.AxisX, sx, catSeries), ly = Labels(a.AxisY, sy, Nothing), ly2 = Labels(a.AxisY2, sy2, Nothing)
            Dim maxW = Function(ax As Axis, l As List(Of Tuple(Of Double, String))) If(l.Count = 0, 0, l.Max(Function(t) g.MeasureString(t.Item2, ax.LabelStyle.Font).Width))
            Dim titleH = Function(ax As Axis) If(ax.Title = "", 0, ax.TitleFont.GetHeight(g) + 2)
            Dim xLabH = If(a.AxisX.LabelStyle.Angle <> 0, maxW(a.AxisX, lx), a.AxisX.LabelStyle.Font.GetHeight(g))
            Dim p = a.InnerPlotPosition.InRect(r)
            If a.InnerPlotPosition.Auto Then
                Dim left = maxW(a.AxisY, ly) + titleH(a.AxisY) + 8
                Dim right = If(useY2, maxW(a.AxisY2, ly2) + titleH(a.AxisY2) + 8, 12)
                Dim bottom = xLabH + titleH(a.AxisX) + 8
                p = New RectangleF(r.X + left, r.Y + 8, r.Width - left - right, r.Height - 8 - bottom)
            End If
            If p.Width < 2 OrElse p.Height < 2 Then Return
            sx.Px0 = p.Left : sx.Px1 = p.Right
            sy.Px0 = p.Bottom : sy.Px1 = p.Top
            sy2.Px0 = p.Bottom : sy2.Px1 = p.Top

            DrawGrid(g, a.AxisX, sx, p, 0)
            DrawGrid(g, a.AxisY, sy, p, 1)
            If useY2 Then DrawGrid(g, a.AxisY2, sy2, p, 2)
            g.SetClip(p)
            For Each sl In a.AxisX.StripLines
                Using pen As New Pen(sl.BorderColor)
                    g.DrawLine(pen, sx.Map(sl.IntervalOffset), p.Top, sx.Map(sl.IntervalOffset), p.Bottom)
                End Using
            Next
            Dim valueLabels As New List(Of Tuple(Of PointF, String))
            ' Columns of the series in this area stand side by side within 80% of the smallest X step.
            Dim xsCol = cols.SelectMany(Function(s) Enumerable.Range(0, s.Points.Count).Select(Function(i) CDbl(xOf(s, i)))).Distinct.OrderBy(Function(v) v).ToList
            Dim stepX = If(xsCol.Count > 1, Enumerable.Range(1, xsCol.Count - 1).Min(Function(i) xsCol(i) - xsCol(i - 1)), 1.0)
            Dim colW = If(cols.Count = 0, 0, CSng(0.8 * Math.Abs(sx.Map(sx.Min + stepX) - sx.Map(sx.Min)) / cols.Count))
            For Each s In ss
                Dim sc = If(sec.Contains(s), sy2, sy)
                Dim pts = Enumerable.Range(0, s.Points.Count).Select(Function(i) New PointF(sx.Map(xOf(s, i)), sc.Map(s.Points(i).YValues(0)))).ToList
                Using pen As New Pen(ColorOf(s), Math.Max(1, s.BorderWidth)), br As New SolidBrush(ColorOf(s))
                    If s.ChartType = SeriesChartType.Line Then
                        Dim run As New List(Of PointF)
                        For Each pt In pts.Concat({New PointF(0, Single.NaN)})
                            If Not Single.IsNaN(pt.Y) AndAlso Not Single.IsNaN(pt.X) Then
                                run.Add(pt)
                            Else
                                If run.Count > 1 Then g.DrawLines(pen, run.ToArray)
                                run.Clear()
                            End If
                        Next
                    Else
                        Dim baseY = sc.Map(Math.Max(sc.Min, Math.Min(sc.Max, 0)))
                        For i = 0 To pts.Count - 1
                            If Single.IsNaN(pts(i).Y) Then Continue For
                            Dim x0 = pts(i).X - colW * cols.Count / 2 + cols.IndexOf(s) * colW
                            g.FillRectangle(br, x0, Math.Min(pts(i).Y, baseY), colW, Math.Abs(baseY - pts(i).Y))
                            pts(i) = New PointF(x0 + colW / 2, pts(i).Y)
                        Next
                    End If
                End Using
                For i = 0 To pts.Count - 1
                    If s.IsValueShownAsLabel Then valueLabels.Add(Tuple.Create(pts(i), s.Points(i).YValues(0).ToString(s.LabelFormat)))
                    If hits IsNot Nothing Then hits.Add(Tuple.Create(pts(i), s, i))
                Next
            Next
            g.ResetClip()
            g.DrawRectangle(Pens.Black, p.X, p.Y, p.Width, p.Height)
            For Each v In valueLabels
                Dim sz = g.MeasureString(v.Item2, DefaultFont8)
                g.DrawString(v.Item2, DefaultFont8, Brushes.Black, v.Item1.X - sz.Width / 2, v.Item1.Y - sz.Height)
            Next
            DrawLabels(g, a.AxisX, sx, lx, p, 0, xLabH)
            DrawLabels(g, a.AxisY, sy, ly, p, 1, maxW(a.AxisY, ly))
            If useY2 Then DrawLabels(g, a.AxisY2, sy2, ly2, p, 2, maxW(a.AxisY2, ly2))
        End Sub

        ''' <summary>Custom labels when there are any; else the point texts of a text-X series; else numbers or dates every Interval from Minimum.</summary>
        Private Function Labels(ax As Axis, sc As Scale, catSeries As Series) As List(Of Tuple(Of Double, String))
            Dim eps = (sc.Max - sc.Min) * 0.000001
            If ax.CustomLabels.Count > 0 Then
                Return ax.CustomLabels.Select(Function(l) Tuple.Create((l.FromPosition + l.ToPosition) / 2, l.Text)).Where(Function(t) t.Item1 >= sc.Min - eps AndAlso t.Item1 <= sc.Max + eps).ToList
            ElseIf catSeries IsNot Nothing Then
                Return catSeries.Points.Select(Function(pt, i) Tuple.Create(CDbl(i + 1), pt.AxisLabel)).Where(Function(t) t.Item1 >= sc.Min - eps AndAlso t.Item1 <= sc.Max + eps).ToList
            End If
            ' Hour intervals on X values that are dates (OLE Automation days after 1910) are labelled as dates.
            Return sc.Ticks(sc.Interval).Select(Function(v) Tuple.Create(v, If(ax.IntervalType = DateTimeIntervalType.Hours AndAlso sc.Min > 3650,
                                                                               Date.FromOADate(v).ToString(If(ax.LabelStyle.Format = "", "g", ax.LabelStyle.Format)),
                                                                               Math.Round(v, 9).ToString(ax.LabelStyle.Format)))).ToList
        End Function

        Private Sub DrawGrid(g As Graphics, ax As Axis, sc As Scale, p As RectangleF, side As Integer)
            Dim gridStep = If(ax.MajorGrid.Interval > 0, ax.MajorGrid.Interval * sc.Unit, sc.Interval)
            Using pen As New Pen(ax.MajorGrid.LineColor, ax.MajorGrid.LineWidth)
                For Each v In sc.Ticks(gridStep)
                    Dim q = sc.Map(v)
                    ' LineDashStyle is not read, so a grid set to ChartDashStyle.NotSet is still
                    ' drawn, whereas the library hides grid lines with that style.
                    If ax.MajorGrid.Enabled AndAlso ax.MajorGrid.LineWidth > 0 Then
                        If side = 0 Then g.DrawLine(pen, q, p.Top, q, p.Bottom) Else g.DrawLine(pen, p.Left, q, p.Right, q)
                    End If
                    If ax.MajorTickMark.Enabled Then
                        Select Case side
                            Case 0 : g.DrawLine(Pens.Black, q, p.Bottom, q, p.Bottom + 4)
                            Case 1 : g.DrawLine(Pens.Black, p.Left - 4, q, p.Left, q)
                            Case Else : g.DrawLine(Pens.Black, p.Right, q, p.Right + 4, q)
                        End Select
                    End If
                Next
            End Using
        End Sub

        ''' <summary>side 0 = below the plot, 1 = left, 2 = right; labels that would overlap the previous one are skipped.</summary>
        Private Sub DrawLabels(g As Graphics, ax As Axis, sc As Scale, labels As List(Of Tuple(Of Double, String)), p As RectangleF, side As Integer, labelSpace As Single)
            Dim f = ax.LabelStyle.Font
            Dim last = Single.NegativeInfinity
            Using br As New SolidBrush(ax.LabelStyle.ForeColor), tb As New SolidBrush(ax.TitleForeColor)
                For Each l In labels.OrderBy(Function(t) sc.Map(t.Item1))
                    Dim q = sc.Map(l.Item1), sz = g.MeasureString(l.Item2, f)
                    Dim ext = If(side = 0 AndAlso ax.LabelStyle.Angle = 0, sz.Width, sz.Height)
                    If q - ext / 2 < last Then Continue For
                    last = q + ext / 2 + 2
                    If side = 0 AndAlso ax.LabelStyle.Angle <> 0 Then
                        Dim st = g.Save()
                        g.TranslateTransform(q, p.Bottom + 4)
                        g.RotateTransform(ax.LabelStyle.Angle)
                        g.DrawString(l.Item2, f, br, -sz.Width, -sz.Height / 2)
                        g.Restore(st)
                    ElseIf side = 0 Then
                        g.DrawString(l.Item2, f, br, q - sz.Width / 2, p.Bottom + 4)
                    Else
                        g.DrawString(l.Item2, f, br, If(side = 1, p.Left - 5 - sz.Width, p.Right + 5), q - sz.Height / 2)
                    End If
                Next
                If ax.Title = "" Then Return
                Dim ts = g.MeasureString(ax.Title, ax.TitleFont)
                Dim length = If(side = 0, p.Width, p.Height)
                Dim offset = Math.Max(0, If(ax.TitleAlignment = StringAlignment.Near, 0, If(ax.TitleAlignment = StringAlignment.Far, length - ts.Width, (length - ts.Width) / 2)))
                If side = 0 Then
                    g.DrawString(ax.Title, ax.TitleFont, tb, p.Left + offset, p.Bottom + 6 + labelSpace)
                Else
                    Dim st = g.Save()
                    g.TranslateTransform(If(side = 1, p.Left - 7 - labelSpace - ts.Height, p.Right + 7 + labelSpace), p.Bottom)
                    g.RotateTransform(-90)
                    g.DrawString(ax.Title, ax.TitleFont, tb, offset, 0)
                    g.Restore(st)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>An axis range: Minimum/Maximum/Interval when set, otherwise rounded out from the data.</summary>
    Friend Class Scale
        Friend Min, Max, Interval, Unit As Double
        Friend Px0, Px1 As Single
        Friend Sub New(ax As Axis, values As IEnumerable(Of Double), fromZero As Boolean, pad As Double)
            Unit = If(ax.IntervalType = DateTimeIntervalType.Hours, 1 / 24, 1)
            Dim v = values.Where(Function(d) Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d)).ToList
            Dim lo = If(v.Count > 0, v.Min - pad, 0), hi = If(v.Count > 0, v.Max + pad, 1)
            If fromZero Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
            If Not Double.IsNaN(ax.Minimum) Then lo = ax.Minimum
            If Not Double.IsNaN(ax.Maximum) Then hi = ax.Maximum
            If hi <= lo Then hi = lo + 1
            Interval = If(ax.Interval > 0, ax.Interval * Unit, Nice((hi - lo) / 5))
            Min = If(Double.IsNaN(ax.Minimum), Math.Floor(lo / Interval) * Interval, lo)
            Max = If(Double.IsNaN(ax.Maximum), Math.Ceiling(hi / Interval) * Interval, hi)
            If Max <= Min Then Max = Min + Interval
        End Sub
        Private Shared Function Nice(x As Double) As Double
            Dim p = 10 ^ Math.Floor(Math.Log10(x)), f = x / p
            Return p * If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10)))
        End Function
        ''' <summary>Min, Min + step... up to Max; the step is doubled until there are at most 200.</summary>
        Friend Function Ticks(stp As Double) As IEnumerable(Of Double)
            Do While (Max - Min) / stp > 200
                stp *= 2
            Loop
            Return Enumerable.Range(0, CInt(Math.Floor((Max - Min) / stp + 0.000001)) + 1).Select(Function(k) Min + k * stp)
        End Function
        Friend Function Map(v As Double) As Single
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, Px0 + (v - Min) / (Max - Min) * (Px1 - Px0))))
        End Function
    End Class

End Namespace
