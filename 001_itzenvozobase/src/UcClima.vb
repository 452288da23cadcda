''' <summary>
''' Griglia mensile del clima del progetto (ZenvozoIO.Prog.Clima): colonne 0..2 Te, pressione, UR; 3..11 irradiazione
''' giornaliera sulle 9 esposizioni (nascoste finché il chiamante non le mostra). Segue il clima anche quando viene
''' sostituito o ricaricato; con la griglia modificabile le correzioni si scrivono nel clima.
''' </summary>
Public Class UcClima
    Inherits UserControl

    Public WithEvents grdIrr As New DataGridView
    ''' <summary>
    ''' Polling every 500 ms lets the grid follow a climate that is replaced or reloaded without any
    ''' event; Scrivi rewrites the cells only when the values differ.
    ''' </summary>
    Private WithEvents tmr As New Timer With {.Interval = 500}
    ''' <summary>Valori mostrati, per accorgersi dei cambi del clima.</summary>
    Private mostrati(12 * 12 - 1) As Double
    ''' <summary>
    ''' True while Scrivi fills the cells, so CellValueChanged does not write the grid's own values
    ''' back into the climate.
    ''' </summary>
    Private bScrivo As Boolean

    Public Sub New()
        With grdIrr
            .Dock = DockStyle.Fill
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .BackgroundColor = Color.White
            .RowHeadersWidth = 100
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = 40
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With
        Dim intest As New List(Of String) From {"Te [°C]", "Pv [Pa]", "UR [%]"}
        For k As Integer = 0 To 8
            intest.Add("H " & Sorient(k).Item2 & vbCrLf & "[kWh/m² g]")
        Next
        For i As Integer = 0 To 11
            Dim c As New DataGridViewTextBoxColumn With {.HeaderText = intest(i), .Width = 78, .ValueType = GetType(Double),
                                                         .SortMode = DataGridViewColumnSortMode.NotSortable, .Visible = i < 3}
            ' Te and UR get one decimal, pressure none, irradiation two.
            c.DefaultCellStyle.Format = If(i = 0 OrElse i = 2, "0.0", If(i = 1, "0", "0.00"))
            c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grdIrr.Columns.Add(c)
        Next
        ' MesiGrd sets its own row header width of 110, so the next line restores 100.
        ZenvozoForm.MesiGrd(grdIrr, 12)
        grdIrr.RowHeadersWidth = 100
        Controls.Add(grdIrr)
        ' With no project loaded Scrivi leaves at once, and the timer fills the grid later.
        Scrivi()
        tmr.Start()
    End Sub

    Private Shared Function Clima() As ClsClima
        Return If(ZenvozoIO.Prog Is Nothing, Nothing, ZenvozoIO.Prog.Clima)
    End Function

    Private Shared Function Valore(c As ClsClima, m As Integer, col As Integer) As Double
        Select Case col
            Case 0 : Return c.Te(m)
            Case 1 : Return c.Press(m)
            ' A stored 0.65 is shown as 65.
            Case 2 : Return c.Urel(m) * 100
            ' Columns 3..11 map to exposures 0..8.
            Case Else : Return c.Irr(m, col - 3)
        End Select
    End Function

    ''' <summary>Riscrive la griglia se il clima è cambiato.</summary>
    Private Sub Scrivi()
        Dim c As ClsClima = Clima()
        ' Skipped while a cell is being edited, so the text being typed is not overwritten.
        If c Is Nothing OrElse grdIrr.IsCurrentCellInEditMode Then Exit Sub
        Dim v(12 * 12 - 1) As Double
        For m As Integer = 1 To 12
            For col As Integer = 0 To 11
                ' Month m and column col go to slot 12*(m-1)+col; March pressure is 12*2+1 = 25,
                ' and the loop below maps it back to row 25\12 = 2, column 25 Mod 12 = 1.
                v(12 * (m - 1) + col) = Valore(c, m, col)
            Next
        Next
        If v.SequenceEqual(mostrati) Then Exit Sub
        mostrati = v
        bScrivo = True
        For i As Integer = 0 To v.Length - 1
            grdIrr.Rows(i \ 12).Cells(i Mod 12).Value = v(i)
        Next
        bScrivo = False
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        If Visible Then Scrivi()
    End Sub

    Private Sub grdIrr_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdIrr.CellValueChanged
        If bScrivo OrElse e.RowIndex < 0 OrElse Clima() Is Nothing Then Exit Sub
        Dim v As Object = grdIrr.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        ' The value is returned through v: the minimum is -50 for Te and 0 for every other column,
        ' UR is capped at 100, and the result is rounded to 3 decimals.
        ZenvozoForm.ValCella(v, If(e.ColumnIndex = 0, -50, 0), If(e.ColumnIndex = 2, 100, -1), 3)
        ' Grid rows are 0-based and months are 1-based.
        Clima().ImpostaMese(e.RowIndex + 1, e.ColumnIndex, CDbl(v))
        ' Refreshing after the handler returns lets the grid finish committing the edit first.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Scrivi)) Else Scrivi()
    End Sub

    Private Sub grdIrr_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdIrr.DataError
        ' Un testo che non è un numero: si torna al valore precedente.
        e.Cancel = True
        grdIrr.CancelEdit()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then tmr.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
