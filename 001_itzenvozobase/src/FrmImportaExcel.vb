' Lets the user map columns of an Excel worksheet onto 18 climate quantities and import them into
' Prog.Clima. The workbook path comes in through the form's Tag. Load lists the sheets and fills
' the location fields from Prog.Clima. Choosing a sheet copies its used range into dtGriglia and
' enables import. Importa reads the mapping grid into dati, checks that every selected row has a
' column, and passes table, start row, mapping and progress controls to Prog.Clima.Importa. The
' location and time-zone fields write back to Prog.Clima as soon as they are validated or changed.
Imports ClosedXML.Excel

Public Class FrmImportaExcel
   Private exFile As XLWorkbook
   Private exFoglio As IXLWorksheet
   ''' <summary>
   ''' Eighteen slots (0 to 17), one per row of GrdDati in the same order; a col below 1 counts as
   ''' no column chosen.
   ''' </summary>
   Private dati(17) As (selez As Boolean, col As Integer)
   Private dtGriglia As DataTable
   Private inizioSalv As Date

   Public Sub New()
      InitializeComponent()
      Prog.ColForm(Me)

      ZenvozoUtil.BindMathLogic(Me) 'attiva le verifiche del campo NUMERO sulle textbox

      Dim Colonna As DataGridViewComboBoxColumn
      With GrdDati
         Colonna = TryCast(.Columns(2), DataGridViewComboBoxColumn)
         ' The empty first item lets a row have no column, which Importa turns into a missing
         ' column.
         Colonna.Items.Add("")
         ' Only single letters A to Z are offered, so a sheet column past Z cannot be mapped.
         For c As Integer = Asc("A") To Asc("Z")
            Colonna.Items.Add(ChrW(c).ToString)
         Next

         ' Rows 0 to 17 must keep this order, because Importa copies them by index into dati.
         .Rows.Add(18)
         .Rows(0).Cells(1).Value = "Temperatura dell'aria[°C]"
         .Rows(1).Cells(1).Value = "Irradianza diretta sul piano normale [W/m²]"
         .Rows(2).Cells(1).Value = "Irradianza diretta sul piano orizzontale [W/m²]"
         .Rows(3).Cells(1).Value = "Irradianza diffusa sul piano orizzontale [W/m²]"
         .Rows(4).Cells(1).Value = "Irradianza globale sul piano orizzontale [W/m²]"
         .Rows(5).Cells(1).Value = "Irradianza Sud [W/m²]"
         .Rows(6).Cells(1).Value = "Irradianza Sud-Est [W/m²]"
         .Rows(7).Cells(1).Value = "Irradianza Est [W/m²]"
         .Rows(8).Cells(1).Value = "Irradianza Nord-Est [W/m²]"
         .Rows(9).Cells(1).Value = "Irradianza Nord [W/m²]"
         .Rows(10).Cells(1).Value = "Irradianza Nord-Ovest [W/m²]"
         .Rows(11).Cells(1).Value = "Irradianza Ovest [W/m²]"
         .Rows(12).Cells(1).Value = "Irradianza Sud-Ovest [W/m²]"
         .Rows(13).Cells(1).Value = "Pressione superficiale [Pa]"
         .Rows(14).Cells(1).Value = "Umidità relativa [%]"
         .Rows(15).Cells(1).Value = "Velocità del vento [m/s]"
         .Rows(16).Cells(1).Value = "Direzione del vento [°]"
         .Rows(17).Cells(1).Value = "Pioggia [mm]"

      End With

      With CboFuso
         ' Items run from -12 at index 0 to +12 at index 24, so CboFuso_SelectedIndexChanged gets
         ' the offset as index minus 12.
         For f As Integer = -12 To 0
            .Items.Add(f)
         Next
         For f As Integer = 1 To 12
            .Items.Add("+" & f)
         Next
      End With

   End Sub
   ''' <summary>
   ''' Tag must already hold the workbook path; the rest of Load resets the grids so a reused form
   ''' starts clean.
   ''' </summary>
   Private Sub FrmImportaExcel_Load(sender As Object, e As EventArgs) Handles Me.Load
      'apro il  workbook
      exFile = New XLWorkbook(Me.Tag.ToString)

      CboFogli.Items.Clear()
      For Each foglio As IXLWorksheet In exFile.Worksheets
         CboFogli.Items.Add(foglio.Name)
      Next

      TxtLoc.Text = Prog.Clima.Comune
      txtLatGr.Text = Prog.Clima.LatGr.ToString
      txtLatPr.Text = Prog.Clima.LatMin.ToString
      txtLongGr.Text = Prog.Clima.LongGr.ToString
      txtLongPr.Text = Prog.Clima.LongMin.ToString
      txtAlt.Text = Prog.Clima.Alt.ToString

      If dtGriglia IsNot Nothing Then dtGriglia.Clear()

      NrRigaIni.Value = 1
      ' Setting True then False always raises CheckedChanged, so every visible row ends unchecked
      ' even when ChkSel was already False.
      ChkSel.Checked = True : ChkSel.Checked = False
      For Each r As DataGridViewRow In GrdDati.Rows
         If Not r.IsNewRow Then r.Cells(2).Value = Nothing
      Next
      GrdDati.ClearSelection() : GrdDati.CurrentCell = Nothing

      ' Rows 1, 16 and 17 appear only for ClsClimaOra; Importa still reads their hidden cells.
      Dim Clim As Boolean = TypeOf Prog.Clima Is ClsClimaOra
      GrdDati.Rows(1).Visible = Clim
      GrdDati.Rows(16).Visible = Clim
      GrdDati.Rows(17).Visible = Clim

      BtnImporta.Enabled = False

   End Sub

   Private Sub CboFogli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFogli.SelectedIndexChanged
      If CboFogli.SelectedIndex >= 0 Then
         exFoglio = exFile.Worksheets(CboFogli.SelectedIndex)
         Carica()
         BtnImporta.Enabled = True
      End If
   End Sub
   Private Sub Carica()
      Dim RangeUsed As IXLRange = exFoglio.RangeUsed
      ' An empty sheet returns here, leaving dtGriglia and GrdEx as they were.
      If RangeUsed Is Nothing Then Exit Sub

      dtGriglia = New DataTable
      Dim NrRighe As Integer
      Dim NrColonne As Integer
      NrColonne = RangeUsed.ColumnCount
      NrRighe = RangeUsed.RowCount
      For cnt As Integer = 1 To NrColonne
         ' Columns are named by their position inside the used range, so if the range starts at
         ' sheet column C, table column "A" holds sheet column C.
         dtGriglia.Columns.Add(ColonnaLettera(cnt))
      Next
      Dim Riga As DataRow
      For r As Integer = 1 To NrRighe
         Riga = dtGriglia.NewRow
         For c As Integer = 1 To RangeUsed.ColumnCount
            ' Row r of the range becomes table row r - 1, cell values copied one by one.
            Riga(c - 1) = RangeUsed.Row(r).Cell(c).Value
         Next
         dtGriglia.Rows.Add(Riga)
      Next
      With GrdEx
         .DataSource = dtGriglia
         For rCnt As Integer = 0 To .Rows.Count - 1
            ' The headers number rows from 1, counted from the first row of the used range.
            .Rows(rCnt).HeaderCell.Value = (rCnt + 1).ToString
         Next
         .CurrentCell = Nothing
      End With
   End Sub
   Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
      ' Shows elapsed time as mm:ss; Minutes wraps at 60, so a run of 61 minutes shows 01.
      LblTempo.Text = (Now - inizioSalv).Minutes.ToString("00") & ":" & (Now - inizioSalv).Seconds.ToString("00")
   End Sub

   Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles BtnImporta.Click
      pnlImporta.Visible = True
      inizioSalv = Now
      Timer1.Start()

      Importa()

      Timer1.Stop()
      pnlImporta.Visible = False

      ' The button stays disabled even when Importa stopped at the warning, until another sheet is
      ' chosen.
      BtnImporta.Enabled = False
   End Sub

   Private Sub Importa()
      For cnt As Integer = 0 To 17
         With dati(cnt)
            ' A check cell never set holds Nothing, which CBool turns into False.
            .selez = CBool(GrdDati.Rows(cnt).Cells(0).Value)
            ' A blank combo cell becomes "" so LetteraColonna always receives a string.
            .col = LetteraColonna(If(GrdDati.Rows(cnt).Cells(2).Value Is Nothing, "", GrdDati.Rows(cnt).Cells(2).Value.ToString))
         End With
      Next

      ' For example, row 3 checked with no column letter shows the warning and nothing is
      ' imported.
      If dati.Any(Function(x) x.selez AndAlso x.col < 1) Then
         MessageBox.Show("Seleziona la colonna per tutti i dati selezionati.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If

      Prog.Clima.Importa(dtGriglia, CInt(NrRigaIni.Value), dati, PrgImporta, LblProgress)

   End Sub

   Private Sub TxtLoc_Validated(sender As Object, e As EventArgs) Handles TxtLoc.Validated
      Prog.Clima.Comune = TxtLoc.Text
   End Sub

   Private Sub TxtLatGr_Validated(sender As Object, e As EventArgs) Handles txtLatGr.Validated
      Prog.Clima.LatGr = txtLatGr.Text.Val
      ' Int keeps the whole degrees: 45° 40' (45.67) compares as 45, so only decimal degrees clear minutes and seconds.
      If Int(Prog.Clima.Lat) <> Prog.Clima.LatGr Then
         Prog.Clima.LatMin = 0 : Prog.Clima.LatSec = 0
         txtLatPr.Text = "" : TxtLatSec.Text = ""
      End If
   End Sub

   Private Sub TxtLatPr_Validated(sender As Object, e As EventArgs) Handles txtLatPr.Validated
      ' CInt rounds, so 12.6 entered as minutes is stored as 13.
      Prog.Clima.LatMin = CInt(txtLatPr.Text.Val)
   End Sub

   Private Sub TxtLatSec_Validated(sender As Object, e As EventArgs) Handles TxtLatSec.Validated
      Prog.Clima.LatSec = CInt(TxtLatSec.Text.Val)
   End Sub

   Private Sub TxtLongGr_Validated(sender As Object, e As EventArgs) Handles txtLongGr.Validated
      Prog.Clima.LongGr = txtLongGr.Text.Val
      ' Same test as for latitude: a whole-degree entry keeps the minutes and seconds, a decimal
      ' one clears them.
      If Int(Prog.Clima.Longitudine) <> Prog.Clima.LongGr Then
         Prog.Clima.LongMin = 0 : Prog.Clima.LongSec = 0
         txtLongPr.Text = "" : TxtLongSec.Text = ""
      End If
   End Sub

   Private Sub TxtLongPr_Validated(sender As Object, e As EventArgs) Handles txtLongPr.Validated
      Prog.Clima.LongMin = CInt(txtLongPr.Text.Val)
   End Sub

   Private Sub TxtLongSec_Validated(sender As Object, e As EventArgs) Handles TxtLongSec.Validated
      Prog.Clima.LongSec = CInt(TxtLongSec.Text.Val)
   End Sub

   Private Sub TxtAlt_Validated(sender As Object, e As EventArgs) Handles txtAlt.Validated
      Prog.Clima.Alt = txtAlt.Text.Val
   End Sub

   Private Sub GrdDati_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles GrdDati.ColumnWidthChanged
      ' Redraws the select-all check box over column 0 whenever column widths change and once the
      ' form is shown.
      DisegnaChkSelInGrd(ChkSel, GrdDati, 0)
   End Sub

   Private Sub FrmImportaExcel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
      DisegnaChkSelInGrd(ChkSel, GrdDati, 0)
   End Sub

   Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
      ' Only visible rows are toggled, so the hidden rows keep their value.
      For Each r In From x In GrdDati.Rows.Cast(Of DataGridViewRow)() Where x.Visible
         r.Cells("colChk").Value = ChkSel.Checked
      Next
      GrdDati.CurrentCell = Nothing
   End Sub

   Private Sub CboFuso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFuso.SelectedIndexChanged
      ' Index 0 gives -12, index 12 gives 0 and index 13 ("+1") gives 1.
      Prog.Clima.FusoOrario = CboFuso.SelectedIndex - 12
   End Sub

End Class
