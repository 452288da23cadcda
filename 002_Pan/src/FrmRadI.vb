' Shows climate data for the project in two ways: hourly temperature and radiation images for a
' chosen date range and orientation, and a monthly chart of one quantity at a time. Disegna draws
' both images through the shared ClsGrafOra object, using the dates, orientation index and
' radiation flags that the event handlers store in fields. The monthly arrays are refilled each
' time the form is activated. The chart is built once in the constructor, and each monthly radio
' button then loads one array pair into its single series.
Imports it.zenvozo.base
Imports System.Windows.Forms.DataVisualization.Charting

Public Class FrmRadI
  Private DataIniVis As Date
  Private DataFinVis As Date
  Private graf As New ClsGrafOra
  Private IDorient As Integer
  ''' <summary>
  ''' On/off flags indexed by each checkbox Tag and passed to DisegnaRad in order 0, 1, 2; only flag
  ''' 2 starts on.
  ''' </summary>
  Private BvisRad(2) As Byte

  Public Sub New()

    MyBase.New

    Me.InitializeComponent()
    PnlNero.BackColor = Color.Black
    PnlRosso.BackColor = Color.Red
    PnlVerde.BackColor = Color.Green
    '
    BvisRad(0) = 0
    BvisRad(1) = 0
    BvisRad(2) = 1
    '
    Disegna()
    CreateClimaGraph(ChCli)

  End Sub

  Private Sub BtnVisual_Click(sender As Object, e As EventArgs)


    '
    If DataFinVis < DataIniVis Then
      MessageBox.Show("Selezionare un intervallo temporale valido")
      Exit Sub
    End If
    '
    Disegna()

  End Sub

  Private Sub DtpIniVis_ValueChanged(sender As Object, e As EventArgs) Handles DtpIniVis.ValueChanged

    DataIniVis = DtpIniVis.Value
    Disegna()


  End Sub

  Private Sub DtpFinVis_ValueChanged(sender As Object, e As EventArgs) Handles DtpFinVis.ValueChanged

    DataFinVis = DtpFinVis.Value
    ' Routed through BtnVisual_Click so end-date changes get the range check, while start-date
    ' changes redraw directly.
    BtnVisual_Click(sender, e)

  End Sub

  Private Sub RbtOrient_CheckedChanged(sender As Object, e As EventArgs) Handles RbtOrientOrizz.CheckedChanged, rbtOrientSO.CheckedChanged, rbtOrientS.CheckedChanged, rbtOrientSE.CheckedChanged, rbtOrientO.CheckedChanged, rbtOrientNO.CheckedChanged, rbtOrientNE.CheckedChanged, rbtOrientN.CheckedChanged, rbtOrientE.CheckedChanged
    '
    Dim rbo As RadioButton

    rbo = sender


    ' CheckedChanged fires for both the button losing and the one gaining the check; this guard
    ' draws only once.
    If rbo.Checked = True Then
      ' The radio button's TabIndex becomes the orientation column, so reordering tabs changes
      ' which orientation is drawn.
      IDorient = rbo.TabIndex

      Disegna()


    End If
  End Sub

  Private Sub ChkRad_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRadTot.CheckedChanged, ChkRadDir.CheckedChanged, ChkRadDiff.CheckedChanged
    Dim chk As CheckBox

    chk = sender
    ' Tag must convert to 0, 1 or 2; a checked box stores 1 and an unchecked one stores 0.
    BvisRad(CInt(chk.Tag)) = Convert.ToByte(chk.Checked)
    Disegna()
  End Sub
  Private Sub Disegna()
    Dim ta, ti, max As Double
    '
    ta = -100
    ti = 100

    For i = 1 To Nt

      If Prog.ClimaOra.TeOra(i) > ta Then
        ta = Prog.ClimaOra.TeOra(i)

      End If
      If Prog.ClimaOra.TeOra(i) < ti Then
        ti = Prog.ClimaOra.TeOra(i)

      End If
    Next
    '
    Me.graf.InitDisegnoXtempo(Me.PicTemp.Width, Me.PicTemp.Height, Me.DataIniVis, Me.DataFinVis, ti, ta, "°C")
    ' The start hour is moved back 24, e.g. a start hour of 48 is passed as 24.
    Prog.ClimaOra.DisegnaTemp(Me.graf, Me.IDorient, ZenvozoUtil.DataToOra(Me.DataIniVis) - 24, ZenvozoUtil.DataToOra(Me.DataFinVis))
    '
    Me.PicTemp.Image = Me.graf.img
    '
    '
    'grafico radiazione
    max = 0
    For i = 1 To Nt

      If Prog.ClimaOra.RadOraOrient(i, IDorient) > max Then
        max = Prog.ClimaOra.RadOraOrient(i, IDorient)

      End If
    Next


    ' The same graf object is re-initialised, so PicTemp gets its image before this call.
    Me.graf.InitDisegnoXtempo(Me.PicRad.Width, Me.PicRad.Height, Me.DataIniVis, Me.DataFinVis, 0, max, "W/m²")
    Prog.ClimaOra.DisegnaRad(Me.graf, Me.IDorient, ZenvozoUtil.DataToOra(Me.DataIniVis) - 24, ZenvozoUtil.DataToOra(Me.DataFinVis), Me.BvisRad(0), Me.BvisRad(1), Me.BvisRad(2))
    '
    Me.PicRad.Image = Me.graf.img
    '
  End Sub

  Private Sub FrmRad_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    Disegna()
  End Sub

  Private LastWinState As FormWindowState

  Private Sub FrmRad_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    ' Redraws only when the window state changes and the form is not minimised; drag resizing is
    ' handled by ResizeEnd.
    If Me.WindowState <> LastWinState Then
      LastWinState = Me.WindowState
      If Me.WindowState <> FormWindowState.Minimized Then Disegna()
    End If
  End Sub

  Private Sub RbtGrafTemp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafTemp.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_temp, temp_palette)


  End Sub

  Private Sub RbtGrafPress_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafPress.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_pres, pres_palette)

  End Sub

  Private Sub RbtGrafUrel_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafUrel.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_umid, umid_palette)

  End Sub

  Private Sub RbtGrafIrrOrizz_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafIrrOrizz.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_irr_oriz, irr_palette)

  End Sub

  Private Sub RbtGrafIrrSud_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafIrrSud.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_irr_sud, irr_palette)
  End Sub

  Private Sub RbtGrafIrrEO_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafIrrEO.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_irr_est_ovest, irr_palette)

  End Sub

  Private Sub RbtGrafIrrNord_CheckedChanged(sender As Object, e As EventArgs) Handles RbtGrafIrrNord.CheckedChanged
    UpdateClimaGraph(ChCli, x, y_irr_nord, irr_palette)

  End Sub

  ''' <summary>
  ''' Clears series 0, sets its colour and adds one point per label, turning each y string into a
  ''' number through VirgPunto; y must have at least as many entries as x.
  ''' </summary>
  Public Sub UpdateClimaGraph(chart As Chart, x() As String, y() As String, col As Color)
    Dim dp As DataPoint

    chart.Series(0).Points.Clear()
    chart.Series(0).Color = col

    '
    ' Update monthly climate data
    '
    For i As Integer = 0 To x.Length - 1
      dp = New DataPoint

      dp.SetValueXY(x(i), ZenvozoUtil.VirgPunto(y(i)))
      chart.Series(0).Points.Add(dp)

    Next
  End Sub


  ''' <summary>
  ''' Twelve months, with index 0 holding month 1.
  ''' </summary>
  Private x(11) As String
  Private y_temp(11) As String
  Private y_pres(11) As String
  Private y_umid(11) As String
  Private y_irr_oriz(11) As String
  Private y_irr_sud(11) As String
  Private y_irr_est_ovest(11) As String
  Private y_irr_nord(11) As String

  Private temp_palette As Color = Color.FromArgb(255, 0, 0)
  Private pres_palette As Color = Color.FromArgb(0, 0, 255)
  Private umid_palette As Color = Color.FromArgb(0, 128, 0)
  Private irr_palette As Color = Color.FromArgb(255, 153, 0)


  ''' <summary>
  ''' The arrays are refreshed on each activation, but the chart changes only when a monthly radio
  ''' button changes.
  ''' </summary>
  Private Sub FrmRadI_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    '
    ' When the form becomes active, reload climate data
    '
    For i As Integer = 1 To 12
      x(i - 1) = ZenvozoUtil.Mese(i)

      y_temp(i - 1) = Prog.Clima.Te(i).ToString("0.0")
      y_pres(i - 1) = Prog.Clima.Press(i).ToString("0")

      ' Scaled by 100 before formatting, e.g. 0.65 becomes "65".
      y_umid(i - 1) = (Prog.Clima.Urel(i)*100).ToString("0")
      ' Irr columns 0, 1, 3 and 5 fill the horizontal, south, east-west and north arrays.
      y_irr_oriz(i - 1) = Prog.Clima.Irr(i, 0).ToString("0.00")
      y_irr_sud(i - 1) = Prog.Clima.Irr(i, 1).ToString("0.00")
      y_irr_est_ovest(i - 1) = Prog.Clima.Irr(i, 3).ToString("0.00")
      y_irr_nord(i - 1) = Prog.Clima.Irr(i, 5).ToString("0.00")

    Next


  End Sub

  Private Sub CreateClimaGraph(chart As Chart)
    '
    ' Create Series
    '
    chart.Series.Clear()
    chart.Series.Add("ClimateDataSeries")
    ' UpdateClimaGraph always writes to this first series, with values shown as labels.
    chart.Series(0).IsValueShownAsLabel = True
    '
    ' Create ChartArea
    '
    Dim area As ChartArea

    chart.ChartAreas.Clear()
    chart.ChartAreas.Add("ClimateDataChartArea")
    area = chart.ChartAreas(0)
    area.AxisX.IsLabelAutoFit = True
    ' Vertical labels with interval 1 so all twelve month names appear.
    area.AxisX.LabelStyle.Angle = -90
    area.AxisX.Interval = 1
    area.AxisX.MajorGrid.Enabled = False
    area.AxisY.IsLabelAutoFit = True

  End Sub
End Class
