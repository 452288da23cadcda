Imports System.Data.OleDb
Imports System.Data.SQLite

''' <summary>
''' Archivio dei materiali: consultazione dell'archivio principale (conn) e di quello dell'utente (connUte),
''' modifica dei dati del materiale corrente e salvataggio nell'archivio utente.
''' </summary>
Public Class UcArchMat
    Inherits UserControl

    ''' <summary>Un materiale è stato mostrato (materiale è quello nuovo).</summary>
    Public Event Visualizza()
    ''' <summary>Materiali selezionati nella griglia.</summary>
    Public Event VisualizzaIgro(lstmat As List(Of ClsMateriale))
    ''' <summary>Materiale dell'archivio utente appena letto: il chiamante ne carica i dati igrotermici (riga nr).</summary>
    Public Event ApriCarDina(mat As ClsMateriale, IDmat As Integer, nr As Integer)

    ''' <summary>
    ''' Starts as a user-archive material, so what is typed before any selection can be saved
    ''' directly.
    ''' </summary>
    Private mMat As New ClsMateriale With {.bUte = 1}
    Private dtMat As New DataTable
    ''' <summary>
    ''' Guard flag. While true, Seleziona ignores selection changes caused by rebinding, and
    ''' Campo_TextChanged ignores text written by MostraCampi, so neither feeds back into mMat.
    ''' </summary>
    Private bCarico As Boolean

    Private WithEvents rbtPrinc As New RadioButton With {.Name = "rbtPrinc", .Text = "Archivio principale", .Location = New Point(5, 8), .AutoSize = True}
    ''' <summary>
    ''' Only rbtUte's CheckedChanged is handled. The two buttons share a container, so choosing
    ''' either one changes rbtUte and triggers Carica.
    ''' </summary>
    Private WithEvents rbtUte As New RadioButton With {.Name = "rbtUte", .Text = "Archivio utente", .Location = New Point(165, 8), .AutoSize = True, .Checked = True}
    Private WithEvents cboFiltro As New ComboBox With {.Location = New Point(430, 5), .Size = New Size(365, 24), .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents grdMat As New DataGridView With {.Name = "grdMat", .Location = New Point(5, 35), .Size = New Size(790, 300), .ReadOnly = True,
        .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .BackgroundColor = Color.White,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' A single combo instance, placed as the second field row. Its Name "cboCat" is what
    ''' Campo_TextChanged switches on.
    ''' </summary>
    Private ReadOnly cboCat As New ComboBox With {.Name = "cboCat", .DropDownStyle = ComboBoxStyle.DropDownList}
    ''' <summary>Campi del materiale: nome del controllo, etichetta.</summary>
    Private ReadOnly campi As (nome As String, etich As String)() = {("txtDescr", "Descrizione"), ("cboCat", "Categoria"), ("txtAzienda", "Produttore"),
        ("txtSpess", "Spessore s [m]"), ("txtLambda", "Conduttività λ [W/mK]"), ("txtRho", "Densità ρ [kg/m³]"),
        ("txtC", "Calore specifico c [J/kgK]"), ("txtMu", "Resistenza al vapore μ [-]")}
    Private WithEvents btnNuovo As New Button With {.Name = "btnNuovo", .Text = "Nuovo", .Location = New Point(602, 350), .Size = New Size(110, 36)}
    Private WithEvents btnSalva As New Button With {.Name = "btnSalva", .Text = "Salva in archivio utente", .Location = New Point(602, 392), .Size = New Size(110, 40)}
    Private WithEvents btnElimina As New Button With {.Name = "btnElimina", .Text = "Elimina", .Location = New Point(602, 438), .Size = New Size(110, 36)}

    Public Sub New()
        Size = New Size(802, 660)
        BackColor = Color.White
        Controls.AddRange({rbtPrinc, rbtUte, New Label With {.Text = "Categoria", .Location = New Point(360, 8), .AutoSize = True}, cboFiltro, grdMat,
                           btnNuovo, btnSalva, btnElimina})
        ' Field rows start at y = 350 and step by 32 px, so i = 3 (spessore) sits at y = 446. The
        ' first three rows are text fields 390 px wide, and the numeric ones are 120 px wide.
        For i As Integer = 0 To campi.Length - 1
            Dim y As Integer = 350 + 32 * i
            Controls.Add(New Label With {.Text = campi(i).etich, .Location = New Point(10, y + 3), .Size = New Size(180, 20)})
            ' Each TextBox is named after campi so that Campo can find it later through
            ' Controls(nome).
            Dim c As Control = If(i = 1, cboCat, New TextBox With {.Name = campi(i).nome})
            c.Location = New Point(195, y) : c.Size = New Size(If(i < 3, 390, 120), 24)
            ' La scelta nella lista della categoria arriva con SelectedIndexChanged (Mono non dà TextChanged).
            If c Is cboCat Then AddHandler cboCat.SelectedIndexChanged, AddressOf Campo_TextChanged Else AddHandler c.TextChanged, AddressOf Campo_TextChanged
            Controls.Add(c)
        Next
        ' connUte must be open before the category query and before the SQLite reads and writes
        ' done elsewhere in the control.
        If connUte.State <> ConnectionState.Open Then ApriConnUte()
        Dim cat As New DataTable
        ' SQLite's || builds "cat - descr". cboFiltro reuses the same text, and Filtra gets the
        ' code back by splitting at the first space.
        Using da As New SQLiteDataAdapter("SELECT cat, cat || ' - ' || descr AS testo FROM categorie ORDER BY cat", connUte)
            da.Fill(cat)
        End Using
        ' The category code becomes SelectedValue, which is what MostraCampi sets and
        ' Campo_TextChanged reads back.
        cboCat.DisplayMember = "testo" : cboCat.ValueMember = "cat" : cboCat.DataSource = cat
        cboFiltro.Items.Add("Tutte")
        For Each r As DataRow In cat.Rows
            cboFiltro.Items.Add(r("testo"))
        Next
        ' Index 0 means no filter. Setting it here fires SelectedIndexChanged while dtMat has no
        ' columns yet, which is why that handler checks Columns.Count.
        cboFiltro.SelectedIndex = 0
        ' Only the columns added below are shown. Each one binds to the table column with the same
        ' name through DataPropertyName.
        grdMat.AutoGenerateColumns = False
        For Each c In {("cat", "Cat."), ("descr", "Descrizione"), ("azienda", "Produttore"), ("spess", "s [m]"), ("lambda", "λ [W/mK]"),
                       ("rho", "ρ [kg/m³]"), ("c", "c [J/kgK]"), ("mu", "μ [-]")}
            grdMat.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c.Item1, .DataPropertyName = c.Item1, .HeaderText = c.Item2,
                                                                   .FillWeight = If(c.Item1 = "descr", 300, If(c.Item1 = "azienda", 120, 60))})
        Next
        Carica()
    End Sub

    ''' <summary>Materiale corrente: quello selezionato, o nuovo.</summary>
    Public Property materiale As ClsMateriale
        Get
            Return mMat
        End Get
        Set(value As ClsMateriale)
            ' The getter returns the live object that the fields edit. The setter also refreshes
            ' the fields.
            mMat = value
            MostraCampi()
        End Set
    End Property

    Private Function Campo(nome As String) As Control
        ' Lookup is by control Name, and it gives Nothing for a name not added in the constructor.
        Return Controls(nome)
    End Function

    ''' <summary>Materiali (riga nr 0) dell'archivio scelto.</summary>
    Private Sub Carica()
        dtMat = New DataTable
        ' Only rows with nr 0 are listed; the same filter is used when deleting.
        Const sql As String = "SELECT * FROM materiali WHERE nr=0 ORDER BY cat, descr"
        If rbtUte.Checked Then
            Using da As New SQLiteDataAdapter(sql, connUte)
                da.Fill(dtMat)
            End Using
        Else
            ' The main archive's connection string is built on first use only.
            If conn.ConnectionString = "" Then conn.ConnectionString = StringaConn(TipoConn.OleDb, percorsoAppl & "\DB\zenvozo.mdb", "")
            Using da As New OleDbDataAdapter(sql, conn)
                da.Fill(dtMat)
            End Using
        End If
        ' Rebinding raises SelectionChanged. With the guard on, those calls return early, and a
        ' single Seleziona at the end handles the final current row.
        bCarico = True
        grdMat.DataSource = dtMat
        Filtra()
        bCarico = False
        ' Deletion is allowed only in the user archive.
        btnElimina.Enabled = rbtUte.Checked
        Seleziona()
    End Sub

    Private Sub Filtra()
        ' Takes the code before the first space, e.g. "ISO - Isolanti" → "ISO". Quotes are doubled
        ' because RowFilter uses SQL-like string literals.
        Dim cat As String = If(cboFiltro.SelectedIndex > 0, cboFiltro.Text.Split(" "c)(0), "")
        dtMat.DefaultView.RowFilter = If(cat = "", "", $"cat = '{cat.Replace("'", "''")}'")
    End Sub

    ''' <summary>Legge la riga r in un nuovo materiale.</summary>
    Private Function Leggi(r As DataRow) As ClsMateriale
        Dim m As New ClsMateriale
        ' Clone copies only the schema, and ImportRow adds the single row. This lets
        ' ClsMateriale.Apri, which reads from an IDataReader, work on one grid row.
        Dim t As DataTable = r.Table.Clone
        t.ImportRow(r)
        Using DR = t.CreateDataReader
            DR.Read()
            m.Apri(DR)
        End Using
        m.bUte = If(rbtUte.Checked, 1, 0)
        ' The two connection types share no base type that If could infer, so connUte is cast to
        ' IDbConnection. The substance data comes from the same archive the row came from.
        m.DatiSost.Apri(If(rbtUte.Checked, CType(connUte, IDbConnection), conn), m.ID)
        Return m
    End Function

    ''' <summary>Il materiale della riga corrente diventa quello mostrato; si comunicano anche le righe selezionate.</summary>
    Private Sub Seleziona()
        If bCarico Then Exit Sub
        ' Every selected row is re-read, including its DatiSost query, on each selection change.
        Dim sel As List(Of ClsMateriale) = grdMat.SelectedRows.Cast(Of DataGridViewRow).
            Select(Function(g) Leggi(DirectCast(g.DataBoundItem, DataRowView).Row)).ToList
        If grdMat.CurrentRow IsNot Nothing Then
            mMat = Leggi(DirectCast(grdMat.CurrentRow.DataBoundItem, DataRowView).Row)
            ' Only user-archive materials raise ApriCarDina, always for row nr 0.
            If mMat.bUte = 1 Then RaiseEvent ApriCarDina(mMat, mMat.ID, 0)
            MostraCampi()
            RaiseEvent Visualizza()
        End If
        ' Raised even when there is no current row, possibly with an empty list.
        RaiseEvent VisualizzaIgro(sel)
    End Sub

    Private Sub MostraCampi()
        bCarico = True
        Campo("txtDescr").Text = mMat.Descr
        cboCat.SelectedValue = mMat.cat
        Campo("txtAzienda").Text = mMat.azienda
        Campo("txtSpess").Text = mMat.Spess.ToString
        Campo("txtLambda").Text = mMat.Lambda.ToString
        Campo("txtRho").Text = mMat.Rho.ToString
        Campo("txtC").Text = mMat.C.ToString
        Campo("txtMu").Text = mMat.Mu.ToString
        bCarico = False
    End Sub

    Private Sub Campo_TextChanged(sender As Object, e As EventArgs)
        If bCarico Then Exit Sub
        ' Val reads the leading number using '.' as the decimal separator and stops at the first
        ' other character. For example, "0.035" → 0.035 and "abc" → 0.
        Dim v As Double = Val(DirectCast(sender, Control).Text)
        Select Case DirectCast(sender, Control).Name
            Case "txtDescr" : mMat.Descr = Campo("txtDescr").Text
            ' With no category selected the code becomes an empty string instead of Nothing.
            Case "cboCat" : mMat.cat = If(cboCat.SelectedValue?.ToString, "")
            Case "txtAzienda" : mMat.azienda = Campo("txtAzienda").Text
            Case "txtSpess" : mMat.Spess = v
            Case "txtLambda" : mMat.Lambda = v
            Case "txtRho" : mMat.Rho = v
            Case "txtC" : mMat.C = v
            Case "txtMu" : mMat.Mu = v
        End Select
    End Sub

    ''' <summary>Dopo le maschere aperte dal chiamante (che possono cambiare materiale) i campi si rileggono.</summary>
    Protected Overrides Sub OnParentChanged(e As EventArgs)
        MyBase.OnParentChanged(e)
        Dim f As Form = FindForm()
        ' Whenever the hosting form regains focus, the fields are refreshed from mMat, which the
        ' caller's other windows may have changed.
        If f IsNot Nothing Then AddHandler f.Activated, Sub() MostraCampi()
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtUte.CheckedChanged
        Carica()
    End Sub

    Private Sub cboFiltro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFiltro.SelectedIndexChanged
        ' Skips filtering until Carica has filled dtMat with its columns.
        If dtMat.Columns.Count > 0 Then Filtra()
    End Sub

    Private Sub grdMat_SelectionChanged(sender As Object, e As EventArgs) Handles grdMat.SelectionChanged
        Seleziona()
    End Sub

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        ' Clearing the selection first lets any Seleziona it triggers finish before the new
        ' material is assigned, so that material is not then overwritten by the current row.
        grdMat.ClearSelection()
        ' The new material takes the category currently shown in the editor.
        materiale = New ClsMateriale With {.bUte = 1, .cat = If(cboCat.SelectedValue?.ToString, "")}
        RaiseEvent Visualizza()
        RaiseEvent VisualizzaIgro(New List(Of ClsMateriale) From {mMat})
    End Sub

    ''' <summary>Salva il materiale corrente nell'archivio utente; uno dell'archivio principale vi entra come nuovo.</summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If mMat.Descr.Trim = "" Then
            MessageBox.Show("Inserire la descrizione del materiale", "Salva", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A material from the main archive has its ID reset and is marked as user-owned, so Salva
        ' stores it as a new user record.
        If mMat.bUte <> 1 Then mMat.ID = 0 : mMat.bUte = 1
        mMat.Salva(connUte, "materiali")
        ' The ID is read after Salva so the record can be found again in the reloaded grid.
        Dim ID As Integer = mMat.ID
        ' When the user archive is not shown, checking rbtUte fires CheckedChanged, and that
        ' handler does the reload.
        If rbtUte.Checked Then Carica() Else rbtUte.Checked = True
        For Each g As DataGridViewRow In grdMat.Rows
            ' Setting CurrentCell on the saved row's description moves the selection there, which
            ' runs Seleziona for it.
            If CInt(DirectCast(g.DataBoundItem, DataRowView)("ID")) = ID Then grdMat.CurrentCell = g.Cells(grdMat.Columns("descr").Index)
        Next
    End Sub

    ''' <summary>Toglie dall'archivio utente i materiali selezionati con i loro dati igrotermici e LCA.</summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        ' The IDs are collected before the confirmation dialog, while the selection is still
        ' intact.
        Dim ids As List(Of Integer) = grdMat.SelectedRows.Cast(Of DataGridViewRow).Select(Function(g) CInt(DirectCast(g.DataBoundItem, DataRowView)("ID"))).ToList
        If ids.Count = 0 OrElse MessageBox.Show($"Eliminare {ids.Count} materiali dall'archivio utente?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' All deletions for every selected ID commit together. If an exception occurs before
        ' Commit, disposing the transaction rolls it back.
        Using tr = connUte.BeginTransaction
            For Each ID As Integer In ids
                ' Removes the nr 0 row of the material and its nr 0 rows in the tables linked by
                ' IDmat.
                For Each sql As String In {"DELETE FROM materiali WHERE ID=@ID AND nr=0", "DELETE FROM carDina WHERE IDmat=@ID AND nr=0",
                                           "DELETE FROM carDinaCurva WHERE IDmat=@ID AND nr=0", "DELETE FROM matSost WHERE IDmat=@ID AND nr=0",
                                           "DELETE FROM matSostVal WHERE IDmat=@ID AND nr=0"}
                    Using cmd As New SQLiteCommand(sql, connUte, tr)
                        cmd.Parameters.AddWithValue("@ID", ID)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Next
            tr.Commit()
        End Using
        ' The list is reloaded and the first remaining row becomes the current material.
        Carica()
    End Sub
End Class
