' Lists stored thermal structures from one of two databases and lets the user open or delete the
' ticked ones. The Tag of the checked radio button sets bDB, which picks the OleDb connection with
' table pareti11552 when it is 1, or the SQLite connection connUte with table pareti otherwise.
' Every change of database, orientation or filter resets iIni and calls AggiornaPar, which shows
' one page of nRec rows. Clicking a row loads its layers into grdMat. Opening builds each ticked
' structure through CallNewParete and hands it to CallAddParete.
Imports System.Data.OleDb
Imports it.zenvozo.base
Imports System.Data.SQLite


Public Class FrmApriPar

    ''' <summary>
    ''' Text from txtFiltro; when not empty it is matched anywhere inside descr.
    ''' </summary>
    Private sFiltro As String = ""
    ''' <summary>
    ''' Set from the radio button Tag; 1 means the OleDb database, on which deleting is refused.
    ''' </summary>
    Private bDB As Byte
    ''' <summary>
    ''' Number of matching records skipped before the shown page; iFin is the number of the last
    ''' record shown.
    ''' </summary>
    Private iIni As Integer
    Private iFin As Integer
    ''' <summary>
    ''' Page size: with iIni=50 the grid shows records 51 to 100.
    ''' </summary>
    Private nRec As Integer = 50
    ''' <summary>Builds the structure each ticked row is read into, and hands each one on.</summary>
    Public CallNewParete As Func(Of ClsPareteTermica) = Function() New ClsParetePan(Prog.Clima)
    ''' <summary>
    ''' Both delegates are public fields, so a caller can replace them before the open button is
    ''' pressed.
    ''' </summary>
    Public CallAddParete As Action(Of ClsPareteTermica) = Sub(par) FrmPareti.Aggiungi(par)
    ''' <summary>The button that opens every ticked structure.</summary>
    Public ReadOnly Property btnApriMany As Button
        Get
            Return btnApri
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ' If this changes the button's state, RbtDBute_CheckedChanged takes bDB from its Tag and
        ' fills the grid.
        ZenvozoForm.ColForm(Me, My.Resources.Resources.pan, applCol)
        rbtDBute.Checked = True
        grdPar.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Reads every matching record to count them, but adds to grdPar only those numbered from
    ''' iIni+1 to iIni+nRec, then sets paging and the count label.
    ''' </summary>
    Private Sub AggiornaPar()
        Dim sSQL As String
        Dim cmd As IDbCommand
        Dim rs As IDataReader
        Dim nrRec As Integer
        Dim iCmb As Integer

        If bDB = 1 Then
            cmd = New OleDbCommand
            cmd.Connection = ZenvozoIO.conn
            sSQL = "SELECT * FROM pareti11552 WHERE U>0 "
        Else
            cmd = New SQLiteCommand
            cmd.Connection = ZenvozoIO.connUte
            sSQL = "SELECT * FROM pareti WHERE U>0 "
        End If

        iCmb = cboOrient.SelectedIndex
        ' Index 0 keeps orient=0, 1 keeps orient>0, 2 keeps orient=-1; any other index adds no
        ' orientation condition.
        Select Case iCmb
            Case 0
                ' Soffitti
                sSQL = sSQL & "AND orient=0"
            Case 1
                ' Pareti
                sSQL = sSQL & "AND orient>0"
            Case 2
                ' Pavimenti
                sSQL = sSQL & "AND orient=-1"
        End Select

        ' A single positional parameter serves both providers; a filter "mur" becomes "%mur%".
        If Not String.IsNullOrEmpty(sFiltro) Then
            sSQL = sSQL & " AND descr LIKE ?"
            Dim par As IDbDataParameter = cmd.CreateParameter()
            par.Value = "%" & sFiltro & "%"
            cmd.Parameters.Add(par)
        End If
        ' Sorting by IDpar keeps the same record order from page to page.
        sSQL = sSQL & " ORDER BY IDpar"
        cmd.CommandText = sSQL


        rs = cmd.ExecuteReader
        nrRec = 0
        With Me.grdPar
            grdPar.Rows.Clear()
            ' Rebuilt rows start unticked, so nothing is left to open or delete.
            btnApri.Enabled = False
            btnElim.Enabled = False
            Do While rs.Read
                nrRec = nrRec + 1
                If CDbl(rs("U")) > 0 Then
                    ' With iIni=50 and nRec=50, records 51 to 100 are added and the rest are only
                    ' counted.
                    If nrRec > iIni And nrRec <= (iIni + nRec) Then
                        ' Popola la griglia
                        .Rows.Add()
                        ' The IDpar kept in the row header is what the click, open and delete
                        ' handlers read back.
                        .Rows(.RowCount - 1).HeaderCell.Value = rs("IDpar").ToString
                        .Rows(.RowCount - 1).Cells(0).Value = rs("descr")
                        .Rows(.RowCount - 1).Cells(1).Value = rs("spess")
                        .Rows(.RowCount - 1).Cells(2).Value = CDbl(rs("massaSup")).ToString("0.0")
                        .Rows(.RowCount - 1).Cells(3).Value = CDbl(rs("U")).ToString("0.00")

                    End If
                End If
            Loop
            .CurrentCell = Nothing
        End With
        rs.Close()

        ' With 120 matches and iIni=50, 120>100 enables Next, iFin=100 and the label reads
        ' "Elementi 51-100 di 120"; with iIni=100 Next is disabled and iFin=120.
        If nrRec > iIni + nRec Then
            btnSucc.Enabled = True
            iFin = iIni + nRec
        Else
            btnSucc.Enabled = False
            iFin = nrRec
        End If
        lblNrElem.Text = "Elementi " & (iIni + 1).ToString & "-" & iFin & " di " & nrRec
        grdMat.Rows.Clear()

    End Sub


    Private Sub CboOrient_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOrient.SelectedIndexChanged
        ' Nothing selected: clear both grids and stop without querying.
        If cboOrient.SelectedIndex = -1 Then
            grdPar.Rows.Clear()
            grdMat.Rows.Clear()
            btnApri.Enabled = False
            btnElim.Enabled = False
            Exit Sub
        End If

        iIni = 0
        btnPrec.Enabled = False
        Call AggiornaPar()
    End Sub

    Private Sub GrdPar_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPar.CellClick
        Dim ID As Integer
        Dim cmd As IDbCommand
        Dim rs As IDataReader
        Dim sSQL As String
        Dim i As Integer

        ' Clicks on the column header row give -1.
        If e.RowIndex < 0 Then Exit Sub

        ID = grdPar.Rows(e.RowIndex).HeaderCell.Value

        ' Layers of the clicked structure, in the order given by nr.
        sSQL = "SELECT * FROM paretiMat WHERE IDpar=" & ID & " ORDER BY nr"

        If bDB = 1 Then
            cmd = New OleDbCommand
            cmd.Connection = ZenvozoIO.conn
        Else
            cmd = New SQLiteCommand
            cmd.Connection = ZenvozoIO.connUte
        End If

        cmd.CommandText = sSQL
        Try
            ' If the query fails, grdMat keeps its previous rows.
            rs = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        With grdMat
            .Rows.Clear()
            i = 0
            Do While rs.Read
                .Rows.Add()
                .Rows(i).HeaderCell.Value = rs("nr").ToString
                .Rows(i).Cells(0).Value = rs("cat")
                .Rows(i).Cells(1).Value = rs("descr")
                .Rows(i).Cells(2).Value = rs("spess")
                ' With spess 0.2, rho 1800 and lambda 0.8 the row shows 360.0 and 0.25.
                .Rows(i).Cells(3).Value = (CDbl(rs("rho")) * CDbl(rs("spess"))).ToString("0.0")
                .Rows(i).Cells(4).Value = (CDbl(rs("spess")) / CDbl(rs("lambda"))).ToString("0.00")
                i = i + 1
            Loop
            .CurrentCell = Nothing
        End With
        rs.Close()
    End Sub
    Private Sub BtnElim_Click(sender As System.Object, e As System.EventArgs) Handles btnElim.Click
        Dim cmd As SQLiteCommand
        Dim ID As Integer

        ' Deleting works only on the SQLite database.
        If bDB = 1 Then Exit Sub
        If MsgBox("Eliminare gli elementi selezionati?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.No Then
            Exit Sub
        End If

        cmd = New SQLiteCommand("", ZenvozoIO.connUte)
        For Each rw As DataGridViewRow In grdPar.Rows.OfType(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
            ID = rw.HeaderCell.Value
            Dim clima As ClsClima = Nothing
            ' Built with a Nothing climate object; only its Elimina call is used.
            Dim el As New ClsParetePan(clima)
            el.Elimina(ZenvozoIO.connUte, "pareti", "IDpar", ID)
        Next
        ' Reloads at the same iIni so the deleted rows disappear.
        Call AggiornaPar()
    End Sub

    Private Sub BtnApri_Click(sender As System.Object, e As System.EventArgs) Handles btnApri.Click
        Dim ID As Integer
        Dim d As New ClsParetePan(Prog.Clima)

        If bDB = 1 Then
            For Each rw As DataGridViewRow In grdPar.Rows.OfType(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
                ID = rw.HeaderCell.Value
                ' A fresh object from CallNewParete for each ticked row replaces the one created
                ' above.
                d = CallNewParete()
                d.Apri(ZenvozoIO.conn, "pareti11552", "paretiMat", 0, ID, "")
                ' Hands on d.Clone rather than d itself.
                CallAddParete(d.Clone)
            Next
        Else
            For Each rw As DataGridViewRow In grdPar.Rows.OfType(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
                ID = rw.HeaderCell.Value
                d = CallNewParete()
                d.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, ID, "")
                CallAddParete(d.Clone)
            Next
        End If

        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub TxtFiltro_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFiltro.TextChanged
        ' A new filter always restarts from the first page.
        sFiltro = txtFiltro.Text
        iIni = 0
        btnPrec.Enabled = False
        Call AggiornaPar()
    End Sub
    ''' <summary>
    ''' Shared by both radio buttons; unticking also raises this event, so only the button now
    ''' checked acts.
    ''' </summary>
    Private Sub RbtDBute_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtDBute.CheckedChanged, rbtDBtr.CheckedChanged
        Dim rb As RadioButton

        rb = sender
        If rb.Checked Then
            ' The Tag is converted to Byte, giving the value tested against 1 elsewhere.
            bDB = rb.Tag
            iIni = 0
            btnPrec.Enabled = False
            Call AggiornaPar()
        End If
    End Sub
    Private Sub BtnPrec_Click(sender As System.Object, e As System.EventArgs) Handles btnPrec.Click
        ' Steps back one page and stops at zero, where Previous is disabled.
        iIni -= nRec
        If iIni <= 0 Then
            iIni = 0
            btnPrec.Enabled = False
        End If
        Call AggiornaPar()
    End Sub
    Private Sub BtnSucc_Click(sender As System.Object, e As System.EventArgs) Handles btnSucc.Click
        ' Next is enabled only when AggiornaPar counted records beyond the current page.
        iIni += nRec
        Call AggiornaPar()
        btnPrec.Enabled = True
    End Sub
    Private Sub ChkSel_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkSel.CheckedChanged
        Dim Row As DataGridViewRow

        For Each Row In grdPar.Rows
            ' Ticks or unticks every row; the buttons stay enabled only if ticked and the grid has
            ' rows.
            Row.Cells("colChk").Value = ChkSel.Checked
        Next
        btnApri.Enabled = ChkSel.Checked AndAlso grdPar.Rows.OfType(Of DataGridViewRow)().Any
        btnElim.Enabled = ChkSel.Checked AndAlso grdPar.Rows.OfType(Of DataGridViewRow)().Any
    End Sub

    Private Sub GrdPar_CellFormatting(sender As Object, e As System.EventArgs) Handles grdPar.CellFormatting
        Dim grd As DataGridView = sender
        ' Runs on each CellFormatting event, passing ChkSel, the grid, colPan and 0.
        Call DisegnaChkSelInGrd(ChkSel, grd, colPan, 0)
    End Sub

    Private Sub GrdPar_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles grdPar.CurrentCellDirtyStateChanged
        ' Se le celle del DGV sono in EditMode, innesca subito CellValueChanged event 
        If grdPar.CurrentCell.RowIndex >= 0 AndAlso
            grdPar.CurrentCell.ColumnIndex >= grdPar.Columns.IndexOf(grdPar.Columns("colChk")) Then

            If grdPar.IsCurrentCellDirty Then
                If grdPar.CurrentCell.ColumnIndex = grdPar.Columns.IndexOf(grdPar.Columns("colChk")) Then
                    ' A checkbox change stays pending until the edit is committed; committing here
                    ' lets the buttons reflect the current ticks at once.
                    grdPar.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    btnApri.Enabled = grdPar.Rows.Cast(Of DataGridViewRow)().Any(Function(x) Convert.ToBoolean(x.Cells("colChk").Value))
                    btnElim.Enabled = grdPar.Rows.Cast(Of DataGridViewRow)().Any(Function(x) Convert.ToBoolean(x.Cells("colChk").Value))
                End If
            End If
        End If
    End Sub
End Class
