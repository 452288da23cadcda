' Copies items from another archive into the current one through a pick-then-import dialog. In one
' mode a caller sets item, cmd and CallAddItem before showing the form, and the form offers
' thermal bridges from that command's file. In the other mode the user opens an .mdb archive, and
' its materiali and colori tables become combo entries when they hold rows. Choosing an entry runs
' its first action, which fills grdImp (tick in column 0, source ID in the row header) and gathers
' company names into lstAzienda. The import button runs the second action, which writes the ticked
' rows to the user SQLite database or hands them to CallAddItem, while Bannulla lets the cancel
' button stop it between rows.
Imports System.Data.SQLite
Imports it.zenvozo.base
Imports System.Data.OleDb

Public Class FrmImporta
    ''' <summary>
    ''' Cancel flag set by BtnAnnulla_Click and checked after each grid row by ImportaMat and
    ''' ImportaCol; BtnImporta_Click resets it once an import ends.
    ''' </summary>
    Private Bannulla As Boolean = False
    Private fName As String
    ''' <summary>
    ''' One connection is reused for every archive the user picks; BtnDB_Click closes it before
    ''' changing its connection string.
    ''' </summary>
    Private connImpMdb As OleDbConnection = New OleDbConnection
    ''' <summary>
    ''' Distinct upper-cased azienda values of the rows last loaded into the grid; the importers
    ''' delete destination rows of these companies before copying.
    ''' </summary>
    Private lstAzienda As New List(Of String)
    ''' <summary>
    ''' Each key is both the source table name queried in BtnDB_Click and the lookup for its combo
    ''' entry; action 0 fills the grid and action 1 imports the ticked rows.
    ''' </summary>
    Private dCboActions As Dictionary(Of String, ComboAction) = New Dictionary(Of String, ComboAction) From {
            {"materiali", New ComboAction("Materiali", {New Action(AddressOf CaricaMat), New Action(AddressOf ImportaMat)})},
            {"colori", New ComboAction("Rivestimenti esterni", {New Action(AddressOf CaricaCol), New Action(AddressOf ImportaCol)})}
                                                }

    ''' <summary>
    ''' Import of items from another archive (the thermal bridges of an IRIS file): the prototype
    ''' each row is read into, the command on the open file, and where each ticked item goes.
    ''' </summary>
    Public item As ClsInvolucro
    ''' <summary>
    ''' Must be set, open and pointing at the source file before the form loads, because CaricaItem
    ''' runs its query on it.
    ''' </summary>
    Public cmd As IDbCommand
    ''' <summary>
    ''' Receives every ticked thermal bridge, one call per row in grid order.
    ''' </summary>
    Public CallAddItem As Action(Of ClsInvolucro)
    ''' <summary>
    ''' Holds the ponti rows in the same order as the grid rows, so ImportaItem can pair them by
    ''' position.
    ''' </summary>
    Private dtItem As DataTable

    Public Sub New()

        InitializeComponent()
        ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)
    End Sub

    Private Sub FrmImporta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grdImp.Rows.Clear()
        cboImporta.Items.Clear()
        cboImporta.Enabled = False
        btnImporta.Enabled = False
        BtnAnnulla.Enabled = False
        prgImporta.Value = 0
        chkSel.Checked = False
        ' Selecting index 0 raises SelectedIndexChanged, so CaricaItem fills the grid during Load;
        ' without item the form waits for an archive from BtnDB_Click.
        If item IsNot Nothing Then
            cboImporta.Items.Add(New ComboAction("Ponti termici", {New Action(AddressOf CaricaItem), New Action(AddressOf ImportaItem)}))
            cboImporta.Enabled = True
            cboImporta.SelectedIndex = 0
        End If
    End Sub

    Private Sub CaricaItem()
        cmd.CommandText = "SELECT * FROM ponti ORDER BY ID"
        dtItem = New DataTable
        Try
            Using DR = cmd.ExecuteReader
                dtItem.Load(DR)
            End Using
        Catch ex As Exception
            ' A failed query, for example a file with no ponti table, closes the whole form
            ' because this mode has no other source.
            MessageBox.Show("Nessun elemento importabile")
            Close()
            Exit Sub
        End Try
        For Each r As DataRow In dtItem.Rows
            grdImp.Rows.Add(True, r("tipo").ToString, r("descr").ToString)
        Next
    End Sub

    Private Sub ImportaItem()
        ' Grid row i matches the i-th row of dtItem only because CaricaItem added them in the same
        ' order and nothing reorders the grid in between.
        Using DR = dtItem.CreateDataReader
            For Each rw As DataGridViewRow In grdImp.Rows
                ' The reader advances before the tick check, so skipped rows still consume their
                ' data row and keep later rows aligned.
                DR.Read()
                If Not CBool(rw.Cells(0).Value) Then Continue For
                ' Each ticked row gets its own clone of the prototype, so the objects passed on
                ' don't share state through item.
                Dim el As ClsInvolucro = item.Clone
                el.Apri(DR)
                CallAddItem(el)
            Next
        End Using
        Close()
    End Sub

    Private Sub BtnDB_Click(sender As Object, e As EventArgs) Handles btnDB.Click
        Dim dlgApri As New OpenFileDialog With {
            .Filter = "File azienda ZENVOZO(*.mdb)|*.mdb"
        }
        dlgApri.ShowDialog()
        fName = dlgApri.FileName
        ' A cancelled dialog leaves FileName empty, and the current archive and grid then stay as
        ' they were.
        If Not String.IsNullOrEmpty(fName) Then
            ' An OleDbConnection throws if its ConnectionString is changed while it is open.
            If connImpMdb.State = ConnectionState.Open Then connImpMdb.Close()
            btnImporta.Enabled = False
            grdImp.Rows.Clear()
            cboImporta.Items.Clear()
            Try
                connImpMdb.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.MSAccess, fName, ZenvozoIO.psswd)
                connImpMdb.Open()
                Dim daImp As OleDbDataAdapter
                Dim dtImp As DataSet = New DataSet
                For Each tabNm In dCboActions.Keys
                    daImp = New OleDbDataAdapter(String.Format("SELECT * FROM {0}", tabNm), connImpMdb)
                    Try
                        ' A missing or unreadable table is skipped silently, so only tables that
                        ' exist and hold at least one row appear in the combo. The filled data
                        ' only decides this; the loaders read the tables again.
                        daImp.Fill(dtImp, tabNm)
                        If dtImp.Tables(tabNm).Rows.OfType(Of DataRow).Any Then
                            cboImporta.Items.Add(dCboActions(tabNm))
                        End If
                    Catch
                    End Try
                Next
                cboImporta.Enabled = True
                cboImporta.SelectedIndex = -1
                ' With two entries nothing is preselected and the user must choose; with one,
                ' selecting it loads the grid at once.
                If cboImporta.Items.Count = 1 Then cboImporta.SelectedIndex = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Importa", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboImporta.Enabled = False
            End Try
        End If
    End Sub

    Private Sub CboImporta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboImporta.SelectedIndexChanged
        If cboImporta.SelectedIndex >= 0 Then
            grdImp.Columns(1).Visible = True
            Application.UseWaitCursor = True
            Application.DoEvents()
            ' Resetting to False first guarantees the later True raises CheckedChanged, which
            ' ticks every freshly loaded row even if the box was already checked.
            chkSel.Checked = False
            DirectCast(cboImporta.SelectedItem, ComboAction).Action(0).Invoke()
            chkSel.Checked = True
            Application.UseWaitCursor = False
            Application.DoEvents()
            ' Clearing the current cell keeps a focused checkbox cell from being in edit when the
            ' user clicks it.
            grdImp.CurrentCell = Nothing
            btnImporta.Enabled = True
        End If
    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles btnImporta.Click
        BtnAnnulla.Enabled = True
        Application.UseWaitCursor = True
        Application.DoEvents()
        ' Runs synchronously on the UI thread; the importers call DoEvents per row so the cancel
        ' button can still be clicked.
        DirectCast(cboImporta.SelectedItem, ComboAction).Action(1).Invoke()
        Application.UseWaitCursor = False
        Application.DoEvents()
        prgImporta.Value = 0
        btnImporta.Enabled = False
        BtnAnnulla.Enabled = False
        Bannulla = False
    End Sub

    Private Sub CaricaMat()
        ' Only rows with nr below 1 are listed; ImportaMat later copies every source row that
        ' shares a listed ID, whatever its nr.
        Dim sSelC As String = "SELECT * FROM materiali WHERE nr<1 ORDER BY ID"
        Dim commImp As OleDbCommand
        Dim rGd As IDataReader
        Dim nRigG As Integer
        Dim dgMRc As DataGridViewRowCollection
        Try
            commImp = New OleDbCommand(sSelC, connImpMdb)
            ' Older archives lack the nr column; it is added to the source file itself and set to
            ' 0 on every row, so all their materials pass the nr<1 filter.
            If connImpMdb.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "materiali", "nr"}).Rows.Count = 0 Then
                commImp.CommandText = "ALTER TABLE materiali ADD nr INTEGER DEFAULT 0"
                commImp.ExecuteNonQuery()
                commImp.CommandText = "UPDATE materiali SET nr=0"
                commImp.ExecuteNonQuery()
                commImp.CommandText = sSelC
            End If
            rGd = commImp.ExecuteReader
        Catch ex As Exception
            MessageBox.Show("Nessun elemento importabile")
            grdImp.Rows.Clear()
            Exit Sub
        End Try
        nRigG = 0
        dgMRc = grdImp.Rows
        dgMRc.Clear()
        lstAzienda.Clear()
        grdImp.Columns(1).Visible = True
        Try
        While rGd.Read
            dgMRc.Add()
            ' The row header keeps the source ID, which ImportaMat reads back to find the rows to
            ' copy.
            dgMRc(nRigG).HeaderCell.Value = rGd("ID").ToString
            dgMRc(nRigG).Cells(1).Value = rGd("cat").ToString
            Try
                dgMRc(nRigG).Cells(2).Value = rGd("descr")
            Catch
                dgMRc(nRigG).Cells(2).Value = rGd("nome")
            End Try
            nRigG += 1
            ' Names are compared upper-cased, so "Acme" and "ACME" count as one company.
            If Not lstAzienda.Contains(rGd("azienda").ToString.ToUpper()) Then lstAzienda.Add(rGd("azienda").ToString.ToUpper())
        End While
        Finally
            rGd.Close()
        End Try
        dgMRc = Nothing
    End Sub

    Private Sub CaricaCol()
        Dim sSelC As String = "SELECT * FROM colori ORDER BY ID"
        Dim daImp As OleDbDataReader
        Dim commImp As OleDbCommand
        commImp = New OleDbCommand("", connImpMdb) With {.CommandText = sSelC}
        Try
            daImp = commImp.ExecuteReader
        Catch ex As Exception
            ' If the colori query fails the grid keeps its previous rows and no message is shown.
            Exit Sub
        End Try
        Dim nRigG As Integer = 0
        Dim dgMRc As DataGridViewRowCollection = grdImp.Rows
        dgMRc.Clear()
        lstAzienda.Clear()
        ' Colours have no category, so the column stays hidden until a materials load shows it
        ' again.
        grdImp.Columns(1).Visible = False
        While daImp.Read
            dgMRc.Add()
            dgMRc(nRigG).HeaderCell.Value = daImp("ID").ToString
            dgMRc(nRigG).Cells(2).Value = daImp("nome")
            nRigG += 1
            If Not lstAzienda.Contains(daImp("azienda").ToString.ToUpper()) Then lstAzienda.Add(daImp("azienda").ToString.ToUpper())
        End While
        dgMRc = Nothing
        daImp.Close()
    End Sub

    Private Sub ImportaMat()
        Dim dgMp As DataRow

        Dim dtDest As New DataSet
        Dim daDest As New SQLiteDataAdapter("SELECT * FROM materiali ORDER BY ID", ZenvozoIO.connUte)
        daDest.Fill(dtDest, "materialiUte")

        Dim imax As Integer
        Dim commMat As New SQLiteCommand("", ZenvozoIO.connUte)
        ' Apo2 is applied to each name before it goes into the quoted list used by
        ' DataTable.Select; the DELETE below passes the raw names as parameters instead.
        Dim vChk As String = String.Join("', '", lstAzienda.Select(Function(x) ZenvozoUtil.Apo2(x)))
        Dim conferma As DialogResult

        If dtDest.Tables("materialiUte").Select(String.Format("azienda IN ('{0}')", vChk)).Any Then
            conferma = MessageBox.Show(String.Format("Il database contiene già materiali '{0}', sostituire?", String.Join("', '", lstAzienda)), "Importa", MessageBoxButtons.OKCancel)
            ' Cancel ends the import before anything is deleted or inserted.
            If conferma = DialogResult.Cancel Then Exit Sub
            Dim parAz As New List(Of String)
            For k = 0 To lstAzienda.Count - 1
                parAz.Add("@az" & k)
                commMat.Parameters.AddWithValue("@az" & k, lstAzienda(k))
            Next
            ' One placeholder per company, e.g. two names give "IN (@az0, @az1)", matched against
            ' UPPER(azienda) because lstAzienda holds upper-cased names.
            commMat.CommandText = String.Format("DELETE FROM materiali WHERE UPPER(azienda) IN ({0})", String.Join(", ", parAz))
            commMat.ExecuteNonQuery()
            commMat.Parameters.Clear()
        End If
        commMat.CommandText = "SELECT MAX(ID) FROM materiali"
        Try
            ' On an empty table MAX returns NULL and CInt throws, so imax becomes 0.
            imax = CInt(commMat.ExecuteScalar)
        Catch
            imax = 0
        End Try
        'nota bene: Non si può fare anche l'update perchè se l'utente cambia il nr identificativo non è più in grado di aggiornare
        prgImporta.Maximum = grdImp.Rows.Count
        prgImporta.Value = 0

        Dim selSrc As String = "SELECT * FROM materiali ORDER BY ID,nr"
        Dim daSrc As New OleDbDataAdapter(selSrc, connImpMdb)
        ' Loaded into the same DataSet as the destination rows, but under its own table name.
        daSrc.Fill(dtDest, "materiali")
        Dim idRow As Integer

        For i = 0 To grdImp.Rows.Count - 1
            prgImporta.Value += 1
            If grdImp.Rows(i).Cells(0).Value Then
                idRow = grdImp.Rows(i).HeaderCell.Value
                ' A source ID can match several rows with different nr values, and each one is
                ' inserted under the same new ID.
                For Each dgMp In dtDest.Tables("materiali").AsEnumerable().Where(Function(x) CInt(x("ID")) = idRow)
                    commMat.CommandText = ("INSERT INTO materiali (ID, nr, azienda, cat, descr, spess, rho, lambda, c, mu, rigDin, epsEst, epsInt) VALUES (@ID, @nr, @azienda, @cat, @descr, @spess, @rho, @lambda, @c, @mu, @rigDin, @epsEst, @epsInt)")

                    With commMat.Parameters
                        ' IDs are shifted past the current maximum to avoid clashes: with imax
                        ' 120, source ID 5 becomes 125.
                        .AddWithValue("@ID", idRow + imax)
                        Try
                            .AddWithValue("@nr", CInt(dgMp("nr")))
                        Catch
                            .AddWithValue("@nr", 0)
                        End Try
                        .AddWithValue("@azienda", dgMp("azienda").ToString.ToUpper())
                        .AddWithValue("@cat", dgMp("cat"))
                        .AddWithValue("@descr", dgMp("descr"))
                        .AddWithValue("@spess", dgMp("spess"))
                        .AddWithValue("@rho", dgMp("rho"))
                        .AddWithValue("@lambda", dgMp("lambda"))
                        .AddWithValue("@c", dgMp("c"))
                        Try
                            .AddWithValue("@mu", dgMp("mu"))
                        Catch
                            .AddWithValue("@mu", 0)
                        End Try
                        ' Sources may name this column rigDin or s'; a row with neither gets 0.
                        Try
                            .AddWithValue("@rigDin", dgMp("rigDin"))
                        Catch
                            Try
                                .AddWithValue("@rigDin", dgMp("s'"))
                            Catch
                                .AddWithValue("@rigDin", 0)
                            End Try
                        End Try

                        ' Emissivities are copied only for category INA when the source has them;
                        ' all other rows get 0.9 on both faces.
                        If dgMp("cat").Equals("INA") AndAlso dgMp.Table.Columns.Contains("epsEst") Then
                            .AddWithValue("@epsEst", dgMp("epsEst"))
                            .AddWithValue("@epsInt", dgMp("epsInt"))
                        Else
                            .AddWithValue("@epsEst", 0.9)
                            .AddWithValue("@epsInt", 0.9)
                        End If
                    End With
                    Try
                        commMat.ExecuteNonQuery()
                    Catch
                        ' A failed insert is taken as an older destination schema: nr is added,
                        ' epsE/epsI are renamed, or epsEst/epsInt are added, and the insert is
                        ' retried once. A second failure is not caught.
                        Dim cmAg As New SQLiteCommand("", ZenvozoIO.connUte)
                        If Not dtDest.Tables("materialiUte").Columns.Contains("nr") Then
                            cmAg.CommandText = "ALTER TABLE materiali ADD nr INTEGER DEFAULT 0"
                            cmAg.ExecuteNonQuery()
                        End If
                        If Not dtDest.Tables("materialiUte").Columns.Contains("epsEst") Then
                            If dtDest.Tables("materialiUte").Columns.Contains("epsE") And dtDest.Tables("materialiUte").Columns.Contains("epsI") Then
                                cmAg.CommandText = "ALTER TABLE materiali RENAME COLUMN epsE TO epsEst"
                                cmAg.ExecuteNonQuery()
                                cmAg.CommandText = "ALTER TABLE materiali RENAME COLUMN epsI TO epsInt"
                                cmAg.ExecuteNonQuery()
                            Else
                                cmAg.CommandText = "ALTER TABLE materiali ADD epsEst DOUBLE DEFAULT 0.9"
                                cmAg.ExecuteNonQuery()
                                cmAg.CommandText = "ALTER TABLE materiali ADD epsInt DOUBLE DEFAULT 0.9"
                                cmAg.ExecuteNonQuery()
                            End If
                        End If
                        commMat.ExecuteNonQuery()
                    End Try
                Next
            End If
            My.Application.DoEvents()
            ' Cancelling keeps the rows already inserted and the earlier deletions, then still
            ' shows the completion message.
            If Bannulla Then Exit For
        Next
        MessageBox.Show("Importazione effettuata")
    End Sub

    Private Sub ImportaCol()
        Dim dtDest As New DataSet
        Dim daDest As New SQLiteDataAdapter("SELECT * FROM RGBalpha", ZenvozoIO.connUte)
        Dim commDest As New SQLiteCommand("", ZenvozoIO.connUte)
        ' Only the first collected company is checked and replaced, even when the archive lists
        ' several.
        Dim nome As String = ZenvozoUtil.Apo2(lstAzienda.FirstOrDefault)
        Dim imax As Integer
        Try
            daDest.Fill(dtDest, "colDest")
            If dtDest.Tables(0).Select(String.Format("azienda='{0}'", nome)).Any Then
                If MessageBox.Show(String.Format("Il database contiene già colori {0}, sostituire?", lstAzienda.FirstOrDefault), "Importa", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub
                commDest = New SQLiteCommand("DELETE FROM RGBalpha WHERE UPPER(azienda)=@azienda", ZenvozoIO.connUte)
                commDest.Parameters.AddWithValue("@azienda", lstAzienda.FirstOrDefault)
                commDest.ExecuteNonQuery()
                commDest.Parameters.Clear()
            End If
        Catch
        End Try
        commDest.CommandText = "SELECT MAX(ID) FROM RGBalpha"
        Try
            imax = CInt(commDest.ExecuteScalar)
        Catch
            imax = 0
        End Try
        prgImporta.Maximum = grdImp.Rows.Count
        prgImporta.Value = 0

        Dim idRow As Integer

        For i = 0 To grdImp.Rows.Count - 1
            prgImporta.Value += 1
            If grdImp.Rows(i).Cells(0).Value Then
                idRow = grdImp.Rows(i).HeaderCell.Value
                Dim cl As New ClsSupEsterna
                cl.Apri(connImpMdb, "colori", idRow)
                ' Each colour keeps its offset ID, source ID plus the previous maximum of
                ' RGBalpha, as with materials.
                cl.Salva(ZenvozoIO.connUte, "RGBalpha", idRow + imax, 0, 0)
            End If
            My.Application.DoEvents()
            If Bannulla Then Exit For
        Next
        MessageBox.Show("Importazione effettuata")
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Bannulla = True
        BtnAnnulla.Enabled = False
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        Call New FrmInfoImportDB().ShowDialog()
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSel.CheckedChanged
        For Each r As DataGridViewRow In grdImp.Rows
            r.Cells(0).Value = chkSel.Checked
        Next
        ' Import stays disabled on an empty grid even when the box is ticked.
        btnImporta.Enabled = chkSel.Checked AndAlso grdImp.Rows.OfType(Of DataGridViewRow).Any
    End Sub

    Private Sub GrdImp_CellFormatting(sender As Object, e As EventArgs) Handles grdImp.CellFormatting
        ' Called for every formatted cell; passes the header checkbox and column 0 of the sender
        ' grid.
        ZenvozoGraf.DisegnaChkSelInGrd(chkSel, DirectCast(sender, DataGridView), ZenvozoGraf.colPan, 0)
    End Sub

    Private Sub GrdImp_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdImp.CurrentCellDirtyStateChanged
        If grdImp.CurrentCell.RowIndex >= 0 AndAlso grdImp.CurrentCell.ColumnIndex <= 0 AndAlso grdImp.IsCurrentCellDirty AndAlso
            grdImp.CurrentCell.ColumnIndex = 0 Then
            ' A checkbox cell stays in edit until the cell is left, so committing here makes its
            ' Value reflect the tick before the button state is computed.
            grdImp.CommitEdit(DataGridViewDataErrorContexts.Commit)

            ' Import is enabled while at least one row is ticked.
            btnImporta.Enabled = grdImp.Rows.Cast(Of DataGridViewRow).Any(Function(x) Convert.ToBoolean(x.Cells(0).Value))
        End If
    End Sub

End Class
