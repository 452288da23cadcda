' Shows the colours stored in the SQLite table RGBalpha for the company in azienda, and returns
' the one the user picks as its ID in IDcol. Load paints each grid row with its colour and keeps
' the ID in the row header. Choosing a reference colour re-sorts the rows by RGB distance to it.
' The caller sets azienda before showing the form and reads IDcol after it closes.
Imports it.zenvozo.base
Imports System.Data.SQLite

Public Class FrmColore
  Public azienda As String
  Public IDcol As Integer
  Public Sub New()

    ' La chiamata è richiesta dalla finestra di progettazione.
    InitializeComponent()

    ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    Prog.ColForm(Me)
  End Sub

  Private Sub FrmColore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Dim Cmd As New SQLiteCommand("SELECT * FROM RGBalpha WHERE azienda=@azienda ORDER BY ID", ZenvozoIO.connUte)
    ' A Nothing azienda is sent as an empty string, so the parameter always has a value.
    Cmd.Parameters.AddWithValue("@azienda", If(azienda, ""))
    Dim Dr As SQLiteDataReader = Cmd.ExecuteReader()
    GrdCol.Rows.Clear()
    Do While Dr.Read()
      GrdCol.Rows.Add()
      GrdCol.Rows(GrdCol.Rows.Count - 1).HeaderCell.Value = Dr("ID").ToString()
      Dim Desc As String = Dr("nome").ToString()
      If CDbl(Dr("alpha1")) > 0 Then Desc += " - pigmento riflettente"
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Value = Desc
      Dim Bianco As Integer = CInt(Dr("R")) + CInt(Dr("G")) + CInt(Dr("B"))
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.BackColor = Color.FromArgb(CInt(Dr("R")), CInt(Dr("G")), CInt(Dr("B")))
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.SelectionBackColor = Color.FromArgb(CInt(Dr("R")), CInt(Dr("G")), CInt(Dr("B")))
      ' 383 is about half the largest sum (765). For example, R=G=B=128 sums to 384 and gets black
      ' text, while 127 each sums to 381 and gets white text.
      If Bianco < 383 Then
        GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.ForeColor = Color.White
        GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.SelectionForeColor = Color.White

      Else
        GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.ForeColor = Color.Black
        GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(0).Style.SelectionForeColor = Color.Black
      End If
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(1).Value = Dr("codice").ToString
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(2).Value = CType(Dr("alpha"), Double).ToString("0.00")
      GrdCol.Rows(GrdCol.Rows.Count - 1).Cells(3).Value = "Seleziona"
    Loop
    GrdCol.CurrentCell = Nothing
    Dr.Close()
  End Sub

  Private Sub GrdCol_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdCol.CellContentClick
    ' Ignores clicks on the header row (index -1) and on the first two columns, so only column 2
    ' onward picks a colour.
    If e.RowIndex < 0 Or e.ColumnIndex < 2 Then
      Exit Sub
    End If
    ' Reads back the ID that Load stored in the row header.
    IDcol = CInt(GrdCol.Rows(e.RowIndex).HeaderCell.Value)
    Me.Close()
  End Sub

  Private Sub BtnCol_Click(sender As Object, e As EventArgs) Handles BtnCol.Click
    Dim MyDialog As New ColorDialog
    If MyDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
      ' On cancel the grid order is left unchanged.
      BtnCol.BackColor = ZenvozoGraf.colPan
      Exit Sub
    End If
    BtnCol.BackColor = MyDialog.Color
    OrdinaCol(MyDialog.Color)

  End Sub
  Private Sub OrdinaCol(col As Color)
    For Each row As DataGridViewRow In GrdCol.Rows
      Dim Col2 As Color = Color.FromArgb(row.Cells(0).Style.BackColor.R, row.Cells(0).Style.BackColor.G, row.Cells(0).Style.BackColor.B)
      row.Cells(4).Value = DistCol(col, Color.FromArgb(Col2.R, Col2.G, Col2.B))
    Next
    ' Column 4 holds the distances, so an ascending sort puts the nearest colour first.
    GrdCol.Sort(GrdCol.Columns(4), System.ComponentModel.ListSortDirection.Ascending)
  End Sub

  Private Function DistCol(ByVal col1 As Color, ByVal col2 As Color) As Double
    ' Euclidean distance in RGB space. Black against white gives sqrt(3·255²) ≈ 441.7.
    DistCol = (Math.Sqrt(Math.Pow(Int(col1.R) - col2.R, 2) + Math.Pow(Int(col1.G) - col2.G, 2) + Math.Pow(Int(col1.B) - col2.B, 2)))
  End Function

  Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
    ' 0 tells the caller that no colour was chosen.
    IDcol = 0
    Me.Close()
  End Sub
End Class
