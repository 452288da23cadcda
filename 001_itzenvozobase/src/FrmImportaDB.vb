' Imports materials or exterior coatings from an .mdb file into the user's SQLite database
' (connUte). The user picks the file, and the combo lists only the dCboActions tables that are
' found there with at least one row. Choosing an entry runs that table's loader (actions(0)),
' which fills grdImp with a check column and collects the distinct azienda values into lstAzienda.
' The import button then runs the paired importer (actions(1)), which offers to delete existing
' rows of those aziende, then inserts the checked rows in a transaction with IDs shifted past the
' destination's current maximum. The materials loader binds a DataView and the colors loader a
' DataTable, and each importer casts the grid source to its own kind, so a loader and importer
' must always stay paired.
Imports System.Data.OleDb

Public Class FrmImportaDB
    ''' <summary>
    ''' Path of the chosen .mdb, set by BtnDB_Click just before connImpMdb is reopened on it.
    ''' </summary>
    Protected fName As String

    ''' <summary>
    ''' Stays open after BtnDB_Click so the loaders and importers can read from it; it is closed
    ''' again at the start of the next file selection.
    ''' </summary>
    Protected connImpMdb As New OleDbConnection ' Database temporaneo da cui prendere i materiali

    ''' <summary>
    ''' Replaced by each loader with the distinct azienda values of the loaded table
    ''' (case-insensitive); the importers use it for the IN clause and the overwrite prompt.
    ''' </summary>
    Protected lstAzienda As New List(Of String)         ' elenco della azienda nel DB da importare

    ' Azioni per ogni tipo di tabella: nome tabella => (etichetta, {FunzioneUI, FunzioneImporta})
    Protected dCboActions As Dictionary(Of String, (etichetta As String, actions As Action()))

    ''' <summary>
    ''' Each dCboActions entry maps a source table to its combo label and to {loader, importer}. The
    ''' handlers find the table again by label, so labels must be unique.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)

        dCboActions = New Dictionary(Of String, (etichetta As String, actions As Action())) From {
            {"materiali", ("Materiali", {New Action(AddressOf CaricaMat), New Action(AddressOf ImportaMat)})},
            {"colori", ("Rivestimenti esterni", {New Action(AddressOf CaricaCol), New Action(AddressOf ImportaCol)})}
        }
    End Sub

    Private Sub FrmImporta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All grid and combo state is reset so that nothing can be imported until a file is opened
        ' and a table is chosen.
        EnableDoubleBuffered(grdImp)

        grdImp.DataSource = Nothing
        cboImporta.Items.Clear()
        cboImporta.Enabled = False
        btnImporta.Enabled = False

        ' Unchecking fires ChkSel_CheckedChanged, which also leaves btnImporta disabled on the
        ' empty grid.
        chkSel.Checked = False
    End Sub

    Private Sub GrdImp_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdImp.CellFormatting
        ' Header rows (index -1) have no bound data row.
        If e.RowIndex < 0 Then Exit Sub

        With grdImp.Rows(e.RowIndex)
            Dim drv As DataRowView = TryCast(.DataBoundItem, DataRowView)
            If drv IsNot Nothing Then
                Dim Rdata As DataRow = drv.Row

                ' Both loaders end up with an "ID" column (materials renames it), so the row
                ' header always shows the record ID.
                Dim idTxt As String = Rdata("ID").ToString

                ' The header is written only when it differs, so repeated formatting passes do not
                ' reassign it.
                If .HeaderCell.Value Is Nothing OrElse .HeaderCell.Value.ToString <> idTxt Then
                    .HeaderCell.Value = idTxt
                End If
            End If
        End With
    End Sub

    Private Sub BtnDB_Click(sender As Object, e As EventArgs) Handles btnDB.Click
        ' selezione e apertura database da cui prendere i materiali

        Using dlg As New OpenFileDialog With {
            .Filter = "File azienda ZENVOZO (*.mdb)|*.mdb"
        }
            ' On cancel, the previous connection, combo and grid stay as they were.
            If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            fName = dlg.FileName
        End Using


        ' Any earlier import state is cleared before the new file is opened, so a failed open
        ' leaves nothing importable.
        If connImpMdb.State = ConnectionState.Open Then connImpMdb.Close()
        btnImporta.Enabled = False
        grdImp.DataSource = Nothing
        cboImporta.Items.Clear()
        cboImporta.Enabled = False

        Try
            connImpMdb.ConnectionString = StringaConn(TipoConn.OleDb, fName, psswd)
            connImpMdb.Open()

            ' popola cboImporta solo con le tabelle che hanno almeno una riga
            Using cmd As New OleDbCommand("", connImpMdb)
                For Each tbl As String In dCboActions.Keys
                    ' The inner TOP 1 caps the count at 1, so the query reports whether the table
                    ' has rows without counting all of them.
                    cmd.CommandText = $"SELECT COUNT(*) FROM (SELECT TOP 1 * FROM [{tbl}])"
                    ' A table missing from the .mdb makes ExecuteScalar throw; the empty Catch
                    ' just leaves that entry out of the combo.
                    Try
                        Dim righeC As Integer = Convert.ToInt32(cmd.ExecuteScalar)
                        If righeC > 0 Then
                            cboImporta.Items.Add(dCboActions(tbl).etichetta)
                        End If
                    Catch
                    End Try
                Next
            End Using

            With cboImporta
                If .Items.Count > 0 Then
                    .Enabled = True

                    ' A single entry is selected at once, which fires SelectedIndexChanged and
                    ' loads the grid. With several entries the user must choose one.
                    .SelectedIndex = If(.Items.Count = 1, 0, -1)
                End If
            End With

        Catch ex As Exception
            ' On failure the combo stays empty and disabled, and btnImporta stays off from the
            ' reset above.
            MessageBox.Show("Errore durante l'apertura del database: " & ex.Message, "Importa", MessageBoxButtons.OK, MessageBoxIcon.Error)

            cboImporta.Enabled = False
        End Try
    End Sub

    Private Sub CboImporta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboImporta.SelectedIndexChanged
        ' SelectedIndex is -1 after a clear or when no choice has been made, so there is nothing
        ' to load.
        If cboImporta.SelectedIndex < 0 Then Exit Sub

        ' New rows already start checked through the chk DefaultValue; this keeps the header
        ' checkbox consistent with them.
        chkSel.Checked = True

        lstAzienda.Clear()

        ' Reverse lookup from the shown label to the table key in dCboActions.
        Dim tbl As String = dCboActions.First(Function(kv) kv.Value.etichetta = cboImporta.SelectedItem.ToString).Key

        ' actions(0) is the loader, which rebinds grdImp and refills lstAzienda.
        dCboActions(tbl).actions(0).Invoke()
        btnImporta.Enabled = True
    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles btnImporta.Click
        Cursor.Current = Cursors.WaitCursor

        ' Same label-to-table lookup as in the combo handler, so the importer always matches the
        ' loaded grid.
        Dim tbl As String = dCboActions.First(Function(kv) kv.Value.etichetta = cboImporta.SelectedItem.ToString).Key

        dCboActions(tbl).actions(1).Invoke()

        Cursor.Current = Cursors.Default
        ' After an import, the button comes back only when a row is checked, chkSel is toggled or
        ' a table is selected again.
        btnImporta.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the source materials table. It can alter the source .mdb by adding the nr column,
    ''' normalises the column names, shows only rows with nr &lt; 1 and keeps the rest for
    ''' ImportaMat.
    ''' </summary>
    Protected Sub CaricaMat()
        Try
            '--------------   Materiali  --------------
            ' Aggiunge la colonna nr nella tabella materiali se non esiste

            ' Determina il nome della colonna ID
            Dim idCol = "ind"

            ' Leggi 1 riga dalla tabella per scoprire lo schema
            Using cmd As New OleDbCommand("SELECT TOP 1 * FROM materiali", connImpMdb)
                ' SchemaOnly returns the column metadata without reading any rows.
                Using reader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                    Dim schema As DataTable = reader.GetSchemaTable()

                    ' Cerca la colonna ID
                    If schema.AsEnumerable().Any(Function(r) r("ColumnName").ToString.Equals("ID", StringComparison.OrdinalIgnoreCase)) Then
                        ' The key column is "ind" unless an "ID" column exists; in both cases it
                        ' is renamed to "ID" after loading.
                        idCol = "ID"
                    End If

                    ' Cerca la colonna "nr" e aggiungila se non esiste
                    If Not schema.AsEnumerable().Any(Function(r) r("ColumnName").ToString.Equals("nr", StringComparison.OrdinalIgnoreCase)) Then
                        ' This writes to the source .mdb file itself, not only to the loaded copy.
                        Using cmdAlterII As New OleDbCommand("ALTER TABLE materiali ADD nr INTEGER DEFAULT 0", connImpMdb)
                            cmdAlterII.ExecuteNonQuery()

                            ' Imposta a 0 tutti i valori null
                            cmdAlterII.CommandText = "UPDATE materiali SET nr=0 WHERE nr IS NULL"
                            ' Rows that already exist can hold NULL in the new column. A NULL nr
                            ' would fail the "nr < 1" filter below, and those rows would vanish
                            ' from the grid.
                            cmdAlterII.ExecuteNonQuery()
                        End Using
                    End If
                End Using
            End Using

            ' Ora esegui il tuo caricamento normale
            Dim sql As String = $"SELECT * FROM materiali ORDER BY {idCol}, nr"

            Dim dt As New DataTable()

            Using cmdImp As New OleDbCommand(sql, connImpMdb)
                dt.Load(cmdImp.ExecuteReader())
            End Using

            ' Rinomina la colonna ID se necessario
            If dt.Columns(idCol).ColumnName <> "ID" Then dt.Columns(idCol).ColumnName = "ID"

            ' Rinomina nome in descr (retrocompatibilità)
            If dt.Columns.Contains("nome") AndAlso Not dt.Columns.Contains("descr") Then
                dt.Columns("nome").ColumnName = "descr"
            End If

            ' aggiunge la colonna aggiuntiva chk a dt
            dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {
                .DefaultValue = True
            })


            ' Only main rows (nr < 1) are shown. For example, with rows ID 5/nr 0, ID 5/nr 1 and
            ' ID 5/nr 2, only the first is listed, and checking it imports all three.
            Dim dv As New DataView(dt) With {.RowFilter = "nr < 1"}

            Try
                ' Painting is suspended while the grid is rebound; the Finally turns it back on
                ' even if binding fails.
                SendMessage(grdImp.Handle, WM_SETREDRAW, False, 0)
                grdImp.SuspendLayout()

                grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

                ' Only the designer columns are shown; their DataPropertyName values are rebound
                ' for each table.
                grdImp.AutoGenerateColumns = False

                grdImp.Columns("colChk").DataPropertyName = "chk"
                grdImp.Columns("colCat").DataPropertyName = "cat"
                grdImp.Columns("colCat").Visible = True

                grdImp.Columns("colDescr").DataPropertyName = "descr"
                grdImp.DataSource = dv

                ' Ricava l'elenco delle aziende prese in considerazione
                lstAzienda = dv.Table.AsEnumerable().Select(Function(r) r("azienda").ToString).Distinct(StringComparer.OrdinalIgnoreCase).ToList

            Finally
                grdImp.ResumeLayout()
                SendMessage(grdImp.Handle, WM_SETREDRAW, True, 0)
                grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
                grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing

                grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
                grdImp.Refresh()
                ' No cell stays selected, so no check cell is left in edit mode after loading.
                grdImp.CurrentCell = Nothing
            End Try

        Catch ex As Exception
            MessageBox.Show("Errore nel caricamento: " & ex.Message)
            ' The grid is unbound on error, so the importer will find no DataView to cast.
            grdImp.DataSource = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the source colori table. It binds the DataTable directly with no row filter, hides the
    ''' category column and shows "nome" as the description.
    ''' </summary>
    Protected Sub CaricaCol()
        ' ------------ Colori -------------
        Try
            ' The colori table is expected to have an "ID" column already; unlike the materials
            ' loader, no renaming is done.
            Dim sqlCol As String = "SELECT * FROM colori ORDER BY ID"

            Dim dt As New DataTable

            ' Apri connessione temporanea e carica dati
            Using cmd As New OleDbCommand(sqlCol, connImpMdb)
                dt.Load(cmd.ExecuteReader())
            End Using

            ' As for materials, the default value checks every loaded row.
            dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {
                .DefaultValue = True
            })

            Try
                SendMessage(grdImp.Handle, WM_SETREDRAW, False, 0)
                grdImp.SuspendLayout()

                grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

                grdImp.AutoGenerateColumns = False

                grdImp.Columns("colChk").DataPropertyName = "chk"

                ' Colors have no category, so colCat is hidden. CaricaMat makes it visible again.
                grdImp.Columns("colCat").Visible = False

                grdImp.Columns("colDescr").DataPropertyName = "nome"
                ' A plain DataTable is bound here, and ImportaCol casts the grid source back to
                ' DataTable.
                grdImp.DataSource = dt

                ' Ricava l'elenco delle aziende prese in considerazione
                lstAzienda = dt.AsEnumerable().Select(Function(r) r("azienda").ToString).Distinct(StringComparer.OrdinalIgnoreCase).ToList

            Finally
                grdImp.ResumeLayout()
                SendMessage(grdImp.Handle, WM_SETREDRAW, True, 0)
                grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
                grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing

                grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
                grdImp.Refresh()
                grdImp.CurrentCell = Nothing
            End Try

        Catch ex As Exception
            MessageBox.Show("Errore nel caricamento: " & ex.Message)
            grdImp.DataSource = Nothing
        End Try
    End Sub

    ' Aggiunge al comando un parametro per ogni azienda e restituisce i segnaposto per la clausola IN
    Private Function ParametriAziende(cmd As SQLite.SQLiteCommand) As String
        ' Example: with lstAzienda {"Acme", "beta"}, it adds @az0 = "ACME" and @az1 = "BETA" and
        ' returns "@az0, @az1". Parameters belong to a single command, so each command calls this
        ' separately.
        Dim nomi As New List(Of String)
        For i As Integer = 0 To lstAzienda.Count - 1
            nomi.Add("@az" & i)
            cmd.Parameters.AddWithValue("@az" & i, lstAzienda(i).ToUpper)
        Next
        Return String.Join(", ", nomi)
    End Function

    ''' <summary>
    ''' Upgrades the destination materiali schema, optionally clears the chosen aziende, and inserts
    ''' checked main rows together with every row sharing their ID, inside one transaction.
    ''' </summary>
    Protected Sub ImportaMat()
        ' Importa Materiali

        ' Aggiunta colonna nr nel database utente se non esiste

        ' ottiene le colonne presenti nella tabella materiali nel DB di destinazione
        Dim columns As HashSet(Of String) = ZenvozoIO.connUte _
            .GetSchema("Columns", {Nothing, Nothing, "materiali", Nothing}).
            Rows.Cast(Of DataRow).
            Select(Function(r) r("COLUMN_NAME").ToString).
            ToHashSet(StringComparer.OrdinalIgnoreCase)

        Using cmd As New SQLite.SQLiteCommand(connUte)
            If Not columns.Contains("nr") Then
                ' aggiunge la colonna nr se non esiste
                cmd.CommandText = "ALTER TABLE materiali ADD nr INTEGER DEFAULT 0"
                cmd.ExecuteNonQuery()
            End If

            ' Old databases with epsE/epsI keep their values under the new names; otherwise both
            ' columns are added with default 0.9.
            If Not columns.Contains("epsEst") Then
                If columns.Contains("epsE") AndAlso columns.Contains("epsI") Then
                    ' Rinomina epsE in epsEst
                    cmd.CommandText = "ALTER TABLE materiali RENAME COLUMN epsE TO epsEst"
                    cmd.ExecuteNonQuery()
                    ' Rinomina epsI in epsInt
                    cmd.CommandText = "ALTER TABLE materiali RENAME COLUMN epsI TO epsInt"
                    cmd.ExecuteNonQuery()
                Else
                    ' aggiunge le colonne epsEst e epsInt
                    cmd.CommandText = "ALTER TABLE materiali ADD epsEst DOUBLE DEFAULT 0.9"
                    cmd.ExecuteNonQuery()

                    cmd.CommandText = "ALTER TABLE materiali ADD epsInt DOUBLE DEFAULT 0.9"
                    cmd.ExecuteNonQuery()
                End If
            End If
        End Using


        ' Used only in the prompt text: joined with "', '" and wrapped in quotes, it reads as
        ' 'ACME', 'BETA'.
        Dim sAzienda As String = String.Join("', '", lstAzienda.Select(Function(x) x.ToUpper.Apo2))

        ' toglie l'azienda dal DB
        Using cmd As New SQLite.SQLiteCommand(connUte)
            ' Upper-casing both sides makes the match case-insensitive; LIMIT 1 only checks that
            ' at least one row exists.
            cmd.CommandText = $"SELECT 1 FROM materiali WHERE UPPER(azienda) IN ({ParametriAziende(cmd)}) LIMIT 1"
            If cmd.ExecuteScalar IsNot Nothing Then
                ' Cancel returns before anything is deleted or inserted.
                If MessageBox.Show($"Il database contiene già materiali '{sAzienda}', sovrascrivere?", "Importa", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
                Using cmdDel As New SQLite.SQLiteCommand(connUte)
                    ' The delete is committed on its own, before the insert transaction begins.
                    cmdDel.CommandText = $"DELETE FROM materiali WHERE UPPER(azienda) IN ({ParametriAziende(cmdDel)})"
                    cmdDel.ExecuteNonQuery()
                End Using
            End If
        End Using


        ' parte da ultimo ID del db utente + 1
        Dim lastId As Integer
        ' IFNULL gives 0 on an empty table. Read after the delete, e.g. max 120 with source ID 5
        ' gives stored ID 125.
        Using cmd As New SQLite.SQLiteCommand("SELECT IFNULL(MAX(ID), 0) FROM materiali", connUte)
            lastId = Convert.ToInt32(cmd.ExecuteScalar())
        End Using

        Using tr As SQLite.SQLiteTransaction = connUte.BeginTransaction
            ' Requires CaricaMat's DataView; .Table gives the whole table, including the hidden nr
            ' >= 1 rows.
            Dim dt As DataTable = CType(grdImp.DataSource, DataView).Table

            ' The value goes to rigDin; older sources use the column name "s'", and a source with
            ' neither stores 0.
            Dim txtRigDin As String             ' campo rigDin da importare (rigDin o s')
            If dt.Columns.Contains("rigDin") Then
                txtRigDin = "rigDin"
            ElseIf dt.Columns.Contains("s'") Then
                txtRigDin = "s'"
            Else
                ' se non riceve "rigDin" o "s'" si resetta
                txtRigDin = ""
            End If


            Dim sqlInsert As String =
                    "INSERT INTO materiali (ID, nr, azienda, cat, descr, spess, rho, lambda, c, mu, rigDin, epsEst, epsInt) " &
                    "VALUES (@ID, @nr, @azienda, @cat, @descr, @spess, @rho, @lambda, @c, @mu, @rigDin, @epsEst, @epsInt)"

            Using cmd As New SQLite.SQLiteCommand(sqlInsert, connUte, tr)
                Dim par As SQLite.SQLiteParameterCollection = cmd.Parameters

                par.Add("@ID", DbType.Int32)
                par.Add("@nr", DbType.Int32)
                par.Add("@azienda", DbType.String)
                par.Add("@cat", DbType.String)
                par.Add("@descr", DbType.String)
                par.Add("@spess", DbType.Double)
                par.Add("@rho", DbType.Double)
                par.Add("@lambda", DbType.Double)
                par.Add("@c", DbType.Double)
                par.Add("@mu", DbType.Double)
                ' rigidezza dinamica
                par.Add("@rigDin", DbType.Double)
                par.Add("@epsEst", DbType.Double)
                par.Add("@epsInt", DbType.Double)

                ' inserisce solo le righe che hanno nr < 1
                For Each row As DataRow In dt.AsEnumerable().Where(Function(r) Not IsDBNull(r("nr")) AndAlso CInt(r("nr")) < 1 AndAlso Convert.ToBoolean(r("chk")))

                    ' Prende il valore ID della riga corrente
                    Dim cId As Integer = CInt(row("ID"))

                    For Each r As DataRow In dt.AsEnumerable().Where(Function(x) CInt(x("ID")) = cId)
                        ' The same offset is applied to every row of a group, so they share one
                        ' new ID in the destination.
                        par("@ID").Value = cId + lastId
                        par("@nr").Value = If(IsDBNull(r("nr")), 0, r("nr"))
                        par("@azienda").Value = r("azienda").ToString.ToUpper
                        par("@cat").Value = r("cat").ToString
                        par("@descr").Value = r("descr").ToString
                        par("@spess").Value = If(IsDBNull(r("spess")), 0.0, CDbl(r("spess")))
                        par("@rho").Value = If(IsDBNull(r("rho")), 0.0, CDbl(r("rho")))
                        par("@lambda").Value = If(IsDBNull(r("lambda")), 0.0, CDbl(r("lambda")))
                        par("@c").Value = If(IsDBNull(r("c")), 0.0, CDbl(r("c")))
                        par("@mu").Value = If(IsDBNull(r("mu")), 0.0, CDbl(r("mu")))

                        ' An empty txtRigDin means the source has no such column, so r(txtRigDin)
                        ' is never read.
                        par("@rigDin").Value = If(String.IsNullOrEmpty(txtRigDin), 0.0, If(IsDBNull(r(txtRigDin)), 0.0, CDbl(r(txtRigDin))))

                        ' Source emissivities are used only for category "INA" when the source has
                        ' epsEst; every other row gets 0.9.
                        If r("cat").ToString = "INA" AndAlso dt.Columns.Contains("epsEst") Then
                            par("@epsEst").Value = If(IsDBNull(r("epsEst")), 0.9, CDbl(r("epsEst")))   ' default 0.9
                            par("@epsInt").Value = If(IsDBNull(r("epsInt")), 0.9, CDbl(r("epsInt")))   ' default 0.9
                        Else
                            par("@epsEst").Value = 0.9
                            par("@epsInt").Value = 0.9
                        End If

                        cmd.ExecuteNonQuery()
                    Next
                Next
            End Using

            ' If an insert throws first, the Using disposes the uncommitted transaction and rolls
            ' back all inserts; the earlier delete stays.
            tr.Commit()
        End Using

        MessageBox.Show("Importazione completata")
    End Sub

    ''' <summary>
    ''' Same flow as ImportaMat on the RGBalpha table: prompt and delete by azienda, offset IDs by
    ''' the current maximum, insert checked rows in one transaction.
    ''' </summary>
    Protected Sub ImportaCol()
        Dim sAzienda As String = String.Join("', '", lstAzienda.Select(Function(x) x.ToUpper.Apo2))

        ' toglie l'azienda dal DB
        Using cmd As New SQLite.SQLiteCommand(connUte)
            ' Same case-insensitive existence check as for materials, here on RGBalpha.
            cmd.CommandText = $"SELECT 1 FROM RGBalpha WHERE UPPER(azienda) IN ({ParametriAziende(cmd)}) LIMIT 1"
            If cmd.ExecuteScalar IsNot Nothing Then
                If MessageBox.Show($"Il database contiene già colori '{sAzienda}', sovrascrivere?", "Importa", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
                Using cmdDel As New SQLite.SQLiteCommand(connUte)
                    cmdDel.CommandText = $"DELETE FROM RGBalpha WHERE UPPER(azienda) IN ({ParametriAziende(cmdDel)})"
                    cmdDel.ExecuteNonQuery()
                End Using
            End If
        End Using


        ' parte da ultimo ID del db utente + 1
        Dim lastId As Integer
        Using cmd As New SQLite.SQLiteCommand("SELECT IFNULL(MAX(ID), 0) FROM RGBalpha", connUte)
            ' An empty RGBalpha gives 0, so source IDs are kept unchanged.
            lastId = Convert.ToInt32(cmd.ExecuteScalar())
        End Using

        Using tr As SQLite.SQLiteTransaction = connUte.BeginTransaction
            ' Requires CaricaCol's DataTable binding.
            Dim dt As DataTable = CType(grdImp.DataSource, DataTable)

            Dim sqlInsert As String =
                "INSERT INTO RGBalpha (ID, azienda, codice, nome, R, G, B, alpha, alpha1, alpha2) " &
                "VALUES(@ID, @azienda, @codice, @nome, @R, @G, @B, @alpha, @alpha1, @alpha2)"

            Using cmd As New SQLite.SQLiteCommand(sqlInsert, connUte, tr)
                Dim par As SQLite.SQLiteParameterCollection = cmd.Parameters

                par.Add("@ID", DbType.Int32)
                par.Add("@azienda", DbType.String)
                par.Add("@codice", DbType.String)
                par.Add("@nome", DbType.String)
                par.Add("@R", DbType.Double)
                par.Add("@G", DbType.Double)
                par.Add("@B", DbType.Double)
                par.Add("@alpha", DbType.Double)
                par.Add("@alpha1", DbType.Double)
                par.Add("@alpha2", DbType.Double)

                ' There is no filter here, so every checked row of the table is inserted.
                For Each row As DataRow In dt.Rows
                    If Convert.ToBoolean(row("chk")) Then
                        par("@ID").Value = CInt(row("ID")) + lastId
                        par("@azienda").Value = row("azienda").ToString.ToUpper
                        ' codice and nome are stored upper-cased; missing numeric values become 0.
                        par("@codice").Value = row("codice").ToString.ToUpper
                        par("@nome").Value = row("nome").ToString.ToUpper
                        par("@R").Value = If(IsDBNull(row("R")), 0.0, CDbl(row("R")))
                        par("@G").Value = If(IsDBNull(row("G")), 0.0, CDbl(row("G")))
                        par("@B").Value = If(IsDBNull(row("B")), 0.0, CDbl(row("B")))
                        par("@alpha").Value = If(IsDBNull(row("alpha")), 0.0, CDbl(row("alpha")))
                        par("@alpha1").Value = If(IsDBNull(row("alpha1")), 0.0, CDbl(row("alpha1")))
                        par("@alpha2").Value = If(IsDBNull(row("alpha2")), 0.0, CDbl(row("alpha2")))

                        cmd.ExecuteNonQuery()
                    End If
                Next
            End Using

            tr.Commit()
        End Using

        MessageBox.Show("Importazione completata")
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        With New FrmInfoImportDB
            .ShowDialog()
        End With
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSel.CheckedChanged
        For Each rw As DataGridViewRow In grdImp.Rows
            ' Cells(0) is the check column bound to "chk", so this writes the value through to
            ' every data row.
            rw.Cells(0).Value = chkSel.Checked
        Next
        ' Clearing the current cell ends any pending edit of a check cell.
        grdImp.CurrentCell = Nothing

        ' Import is allowed only when everything is checked and the grid has rows; unchecking all
        ' disables it.
        btnImporta.Enabled = chkSel.Checked AndAlso grdImp.Rows.Cast(Of DataGridViewRow).Any
    End Sub


    Private Sub GrdImp_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdImp.ColumnWidthChanged
        ' Called with column index 0 each time a column width changes.
        DisegnaChkSelInGrd(chkSel, grdImp, 0)
    End Sub

    Private Sub FrmImportaDB_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Also called once when the form is first shown.
        DisegnaChkSelInGrd(chkSel, grdImp, 0)
    End Sub

    Private Sub GrdImp_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdImp.CurrentCellDirtyStateChanged

        ' A check cell only reaches the data source when the edit is committed, so it is committed
        ' at once.
        If grdImp.CurrentCell IsNot Nothing AndAlso grdImp.CurrentCell.ColumnIndex = 0 AndAlso grdImp.IsCurrentCellDirty Then
            grdImp.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ' la sorgente può essere un DataView (materiali) o una DataTable (colori)
            Dim dv As DataView = TryCast(grdImp.DataSource, DataView)
            ' For colors, the table's DefaultView gives the same row access as the materials
            ' DataView.
            If dv Is Nothing AndAlso TypeOf grdImp.DataSource Is DataTable Then dv = CType(grdImp.DataSource, DataTable).DefaultView
            If dv IsNot Nothing Then
                ' For materials, only the rows in the filtered view (nr < 1) are tested, which are
                ' exactly the rows that can be checked.
                btnImporta.Enabled = dv.Cast(Of DataRowView).Any(Function(r) CBool(r("chk")))
            End If
        End If

    End Sub
End Class
