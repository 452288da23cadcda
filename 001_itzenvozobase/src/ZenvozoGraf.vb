Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>Colori del programma, serie dei grafici e casella di selezione delle griglie.</summary>
Public Module ZenvozoGraf
    Public colPan As Color = Color.FromArgb(215, 230, 245)
    Public applCol As New ClsColori
    ''' <summary>Colore dei comandi che importano da file IRIS.</summary>
    Public colIris As Color = Color.FromArgb(255, 220, 180)
    Private ReadOnly coloriCat As New Dictionary(Of String, Color) From {
        {"INA", Color.AliceBlue}, {"LZR", Color.LightCyan}, {"INT", Color.Wheat}, {"VPT", Color.DimGray},
        {"PCM", Color.Plum}}

    ''' <summary>Colore di uno strato secondo la categoria del materiale (grigio chiaro se non prevista).</summary>
    Public Function Colore(cat As String) As Color
        Dim c As Color
        Return If(cat IsNot Nothing AndAlso coloriCat.TryGetValue(cat, c), c, Color.Gainsboro)
    End Function

    ''' <summary>Porta la casella di selezione sopra l'intestazione della colonna colIndex della griglia.</summary>
    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, colIndex As Integer)
        If grd.Columns.Count <= colIndex Then Exit Sub
        Dim r As Rectangle = grd.GetCellDisplayRectangle(colIndex, -1, True)
        chk.AutoSize = False ' con AutoSize la misura torna quella del testo e ogni disegno della griglia rifà il layout
        chk.Size = New Size(15, 15)
        chk.Location = New Point(grd.Left + r.X + (r.Width - chk.Width) \ 2, grd.Top + r.Y + (r.Height - chk.Height) \ 2)
        chk.BringToFront()
    End Sub

    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, col As Color, colIndex As Integer)
        chk.BackColor = col
        DisegnaChkSelInGrd(chk, grd, colIndex)
    End Sub

    ''' <summary>Tavolozza delle serie dei grafici; l'indice oltre l'ultimo colore ricomincia dal primo.</summary>
    Private ReadOnly tavolozza As Color() = {Color.Red, Color.Blue, Color.Green, Color.DarkOrange, Color.Purple, Color.Brown,
        Color.Teal, Color.Magenta, Color.Olive, Color.Navy, Color.DarkGray, Color.Black}

    ''' <summary>Colore della serie i (i &gt;= 0).</summary>
    Public Function Colori(i As Integer) As Color
        Return tavolozza(Math.Abs(i) Mod tavolozza.Length)
    End Function

    ''' <summary>Aggiunge al grafico una serie a linea; area, legenda e asse Y li sceglie il chiamante.</summary>
    Public Sub AddSerie(chart As Chart, nome As String, col As Color, testoLegenda As String, spessore As Integer, tratto As ChartDashStyle)
        chart.Series.Add(New Series With {.Name = nome, .ChartType = SeriesChartType.Line, .Color = col, .LegendText = testoLegenda,
                                          .BorderWidth = spessore, .BorderDashStyle = tratto})
    End Sub

    ''' <summary>Aggiunge un'area con asse X temporale (ore) e il titolo dell'asse Y.</summary>
    Public Sub AddArea(chart As Chart, nome As String, titoloY As String)
        Dim area As New ChartArea With {.Name = nome}
        With area.AxisY
            .Title = titoloY
            .TitleAlignment = StringAlignment.Far
            .IntervalType = DateTimeIntervalType.Number
            .MajorGrid.LineColor = Color.LightGray
        End With
        With area.AxisX
            .IntervalType = DateTimeIntervalType.Hours
            .MajorGrid.LineColor = Color.LightGray
        End With
        chart.ChartAreas.Add(area)
    End Sub

    ''' <summary>Asse X dall'inizio di d1 alla fine di d2, con un passo adatto all'intervallo; asse Y da yMin a yMax.</summary>
    Public Sub DisegnaArea(area As ChartArea, d1 As Date, d2 As Date, yMin As Double, yMax As Double)
        Dim ore As Double = (d2.Date.AddDays(1) - d1.Date).TotalHours
        With area.AxisX
            .Minimum = d1.Date.ToOADate
            .Maximum = d2.Date.AddDays(1).ToOADate
            .IntervalType = DateTimeIntervalType.Hours
            .Interval = If(ore <= 24, 3, If(ore <= 24 * 31, 24 * Math.Ceiling(ore / 24 / 10), 24 * 30.5))
            .LabelStyle.Format = If(ore <= 24, "HH:mm", "dd/MM")
        End With
        If yMax <= yMin Then yMax = yMin + 1
        area.AxisY.Minimum = yMin
        area.AxisY.Maximum = yMax
    End Sub

    ''' <summary>
    ''' Punti della serie dal vettore orario v (v(k) all'ora k dal 1° gennaio 2015, per fattore),
    ''' dall'inizio di d1 alla fine di d2.
    ''' </summary>
    Public Sub DisegnaVett(s As Series, d1 As Date, d2 As Date, v As Double(), fattore As Double)
        Dim anno As New Date(2015, 1, 1)
        Dim kIni As Integer = Math.Max(0, CInt((d1.Date - anno).TotalHours))
        Dim kFin As Integer = Math.Min(v.Length - 1, CInt((d2.Date.AddDays(1) - anno).TotalHours))
        For k As Integer = kIni To kFin
            s.Points.AddXY(anno.AddHours(k), v(k) * fattore)
        Next
    End Sub
End Module
