' Shows the hourly vapour and condensation results for one wall in a chart, chosen by interface,
' month and day. Each time the form is activated it takes VapOra from the assigned parete,
' recalculates the year, rebuilds the interface list and resets the selections so the chart is
' redrawn, then draws the wall and its interfaces in picInterf. The three selection indices live
' in fields and are always passed together to DisegnaVapOra. Hovering a data point shows an
' owner-drawn tooltip whose text and frame colour are stored by the mouse handler for the Draw
' handler. parete must be set before the form is first activated.
Option Strict On
Option Explicit On

Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports it.zenvozo.utility
Imports it.zenvozo.progetti
Imports it.zenvozo.base

Public Class FrmVapOra

    Public parete As ClsParetePan           'parete di cui visualizzare le caratteristiche
    Private vapOra As ClsGlaserOra          'condensa oraria della parete esaminata
    Private indInterf As Integer            'indice dell'interfaccia da graficare
    Private indMese As Integer              'indice del mese da graficare
    Private indGiorno As Integer              'indice del giorno da graficare
    Private tooltipColor As Color = Drawing.Color.Black
    Private tooltipText As String = String.Empty

    Private Sub FrmVapOra_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        vapOra = parete.VapOra
        vapOra.CalcCondAnno()

        'crea elenco interfacce
        With cboInterf.Items
            .Clear()
            .Add("Ambiente esterno")
            .Add("Superficie esterna")
            ' The list has interfacce.Count + 2 entries, so with 5 interfaces it reads Ambiente
            ' esterno, Superficie esterna, Interfaccia 1 to 3, Superficie interna, Ambiente
            ' interno. The combo index is passed directly as indInterf.
            For i = 1 To vapOra.interfacce.Count - 2
                .Add(String.Format("Interfaccia {0}", i))
            Next
            .Add("Superficie interna")
            .Add("Ambiente interno")
        End With
        ' Clear reset the selection to -1, so setting 0 raises SelectedIndexChanged and redraws
        ' the chart. cboMesi raises its event only if its index actually changes.
        cboInterf.SelectedIndex = 0
        cboMesi.SelectedIndex = 0

        parete.Grafico(picInterf)
        vapOra.GraficoInterfacce(picInterf)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
    End Sub

    Private Sub CboInterf_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboInterf.SelectedIndexChanged
        If cboInterf.SelectedIndex >= 0 Then
            indInterf = cboInterf.SelectedIndex
            vapOra.DisegnaVapOra(chrVapOra, indInterf, indMese, indGiorno)
        End If
    End Sub

    Private Sub CboMesi_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMesi.SelectedIndexChanged
        If cboMesi.SelectedIndex >= 0 Then
            indMese = cboMesi.SelectedIndex
            'aggiorna cboGiorni
            With cboGiorni
                ' Month index 0 hides the day list. Any other index is passed to GiorniMese as a
                ' month number. The list then holds "Tutto il mese" plus one entry per day, so day
                ' index 0 means the whole month. With 28 days there are 29 entries.
                If indMese = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                    .Items.Clear()
                    .Items.Add("Tutto il mese")
                    For giorno As Integer = 1 To ZenvozoUtil.GiorniMese(indMese)
                        .Items.Add(giorno.ToString())
                    Next
                    ' Clear reset the day selection, so this raises
                    ' CboGiorni_SelectedIndexChanged, which sets indGiorno to 0 and draws once
                    ' before the redraw below.
                    .SelectedIndex = 0
                End If
            End With

            vapOra.DisegnaVapOra(chrVapOra, indInterf, indMese, indGiorno)
        End If

    End Sub

    Private Sub CboGiorni_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboGiorni.SelectedIndexChanged
        indGiorno = cboGiorni.SelectedIndex
        vapOra.DisegnaVapOra(chrVapOra, indInterf, indMese, indGiorno)
    End Sub

    Private Sub Chart_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chrVapOra.MouseMove
        Dim hitResult As HitTestResult

        hitResult = chrVapOra.HitTest(e.X, e.Y)
        If hitResult.ChartElementType = ChartElementType.DataPoint Then
            Dim series As Series = hitResult.Series
            Dim dataPoint As DataPoint = series.Points(hitResult.PointIndex)
            ' X values are OLE Automation dates, so they are converted back to show day, month and
            ' time.
            Dim data As Date = Date.FromOADate(dataPoint.XValue)
            Dim value As Double = dataPoint.YValues(0)

            Dim yAxisTitle As String = chrVapOra.ChartAreas(series.ChartArea).AxisY.Title.Replace("[", "").Replace("]", "")
            ' The bracket-free axis title decides precision. "[g/m²]" becomes "g/m²" and gets
            ' three decimals, and titles without "g" get one.
            Dim valueText As String = If(yAxisTitle.Contains("g"), value.ToString("0.000"), value.ToString("0.0"))
            Dim seriesName As String = If(String.IsNullOrEmpty(series.LegendText), series.Name, series.LegendText)

            ' Stored in fields because TtpGrafico_Draw reads them later to paint the tooltip.
            tooltipColor = series.Color
            tooltipText = String.Format("Giorno: {0}{1}{2}: {3} {4}", data.ToString("dd/MM HH:mm"), vbCrLf, seriesName, valueText, yAxisTitle)
            TtpGrafico.Show(tooltipText, chrVapOra, e.X + 15, e.Y + 15)
        Else
            TtpGrafico.Hide(chrVapOra)
        End If
    End Sub

    Private Sub picInterf_Click(sender As Object, e As EventArgs) Handles picInterf.Click

    End Sub

    Private Sub FrmVapOra_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TtpGrafico_Draw(sender As Object, e As DrawToolTipEventArgs) Handles TtpGrafico.Draw
        'disegna con sfondo sistemato e testo centrato
        e.DrawBackground()

        ' The text is centred in a rectangle inset 5 px from each edge, which leaves room for the
        ' 5 px coloured frame.
        Dim rect As New Rectangle(5, 5, e.Bounds.Width - 10, e.Bounds.Height - 10)
        Dim size As SizeF = e.Graphics.MeasureString(e.ToolTipText, e.Font)
        Dim x = rect.Left + (rect.Width - size.Width) / 2
        Dim y = rect.Top + (rect.Height - size.Height) / 2

        e.Graphics.DrawString(tooltipText, e.Font, Brushes.Black, x, y)

        Using framePen As New Drawing.Pen(tooltipColor) With {.Width = 5}
            e.Graphics.DrawRectangle(framePen, New Rectangle(0, 0, e.Bounds.Width - 1, e.Bounds.Height - 1))
        End Using

        e.DrawBorder()
    End Sub

    Private Sub TtpGrafico_Popup(sender As Object, e As PopupEventArgs) Handles TtpGrafico.Popup
        'sistema dimensione tooltip
        e.ToolTipSize = New Drawing.Size(e.ToolTipSize.Width + 20, e.ToolTipSize.Height + 10)
    End Sub
End Class
