Imports System.Data.OleDb

''' <summary>
''' Archivio delle località climatiche dell'utente (Prog.Clima.ConnCliUte): elenco, apertura di una località nel
''' clima del progetto (orario se ha dati orari) ed eliminazione.
''' </summary>
Public Class FrmLocUte
    Inherits Form

    ''' <summary>
    ''' A read-only, single-selection grid. Its rows are bound to the DataTable built by Carica.
    ''' </summary>
    Friend ReadOnly grdLoc As New DataGridView With {.Location = New Point(10, 10), .Size = New Size(420, 300), .ReadOnly = True,
        .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .MultiSelect = False, .RowHeadersVisible = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .BackgroundColor = Color.White}
    Private WithEvents btnApri As New Button With {.Text = "Apri", .Location = New Point(10, 320), .Size = New Size(100, 30)}
    Private WithEvents btnElimina As New Button With {.Text = "Elimina", .Location = New Point(120, 320), .Size = New Size(100, 30)}
    ''' <summary>
    ''' The Cancel DialogResult, together with CancelButton, closes the modal dialog without needing
    ''' a click handler.
    ''' </summary>
    Private ReadOnly btnChiudi As New Button With {.Text = "Chiudi", .Location = New Point(330, 320), .Size = New Size(100, 30), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Archivio località utente"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(440, 360)
        BackColor = Color.White
        Controls.AddRange({grdLoc, btnApri, btnElimina, btnChiudi})
        CancelButton = btnChiudi
        ' RowIndex ≥ 0 skips the column header, so a double-click on a data row takes the same
        ' path as the Apri button.
        AddHandler grdLoc.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then btnApri.PerformClick()
        ZenvozoForm.ColControlli(Controls)
        ' Loading in the constructor means Prog.Clima and its ConnCliUte must already exist when
        ' the form is created.
        Carica()
    End Sub

    Private Shared ReadOnly Property Cnn As OleDbConnection
        Get
            ' The connection is re-read from Prog.Clima on every use, so after Prog.ApriClima it
            ' belongs to the newly created climate.
            Return Prog.Clima.ConnCliUte
        End Get
    End Property

    ''' <summary>Elenco delle località, con il numero di ore registrate (0 = solo dati mensili).</summary>
    Friend Sub Carica()
        Dim dt As New DataTable
        ' A correlated subquery counts the hourly rows of each location, and a count of 0 marks a
        ' location with monthly data only. Fill opens and closes the connection itself if it finds
        ' it closed.
        Using da As New OleDbDataAdapter("SELECT L.IDloc, L.nome, (SELECT COUNT(*) FROM datiOrari WHERE IDloc=L.IDloc) AS ore FROM localita L ORDER BY L.nome", Cnn)
            da.Fill(dt)
        End Using
        grdLoc.DataSource = dt
        ' IDloc stays in the bound DataRowView even while hidden, so Selezione's callers can read
        ' it.
        grdLoc.Columns("IDloc").Visible = False
        grdLoc.Columns("nome").HeaderText = "Località"
        grdLoc.Columns("ore").HeaderText = "Dati orari"
        grdLoc.Columns("ore").FillWeight = 30
    End Sub

    Private Function Selezione() As DataRowView
        If grdLoc.CurrentRow Is Nothing Then
            MessageBox.Show("Selezionare una località", "Archivio località", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        ' The grid is bound to a DataTable, so each row's DataBoundItem is a DataRowView.
        Return DirectCast(grdLoc.CurrentRow.DataBoundItem, DataRowView)
    End Function

    ''' <summary>Carica la località IDloc nel clima del progetto, orario se ha dati orari.</summary>
    Friend Sub Apri(IDloc As Integer, bOra As Boolean)
        ' The climate object is replaced first, and Cnn on the next line then comes from that new
        ' object before it loads the location.
        Prog.ApriClima(bOra)
        Prog.Clima.ApriUte(Cnn, IDloc)
    End Sub

    ''' <summary>Toglie la località IDloc dall'archivio con tutti i suoi dati.</summary>
    Friend Sub Elimina(IDloc As Integer)
        ' The connection is opened only when closed and closed again only in that case, leaving a
        ' caller's open connection as it was.
        Dim bApri As Boolean = Cnn.State <> ConnectionState.Open
        If bApri Then Cnn.Open()
        Try
            ' The hourly and monthly rows are removed before the location row that they refer to
            ' by IDloc.
            For Each t As String In {"datiOrari", "datiMensili", "localita"}
                Using cmd As New OleDbCommand($"DELETE FROM {t} WHERE IDloc=?", Cnn)
                    ' OleDb binds parameters by position, so the "?" name plays no part.
                    cmd.Parameters.AddWithValue("?", IDloc)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            If bApri Then Cnn.Close()
        End Try
    End Sub

    Private Sub btnApri_Click(sender As Object, e As EventArgs) Handles btnApri.Click
        Dim r As DataRowView = Selezione()
        If r Is Nothing Then Exit Sub
        ' A location with at least one hourly row opens as an hourly climate.
        Apri(CInt(r("IDloc")), CInt(r("ore")) > 0)
        ' Setting DialogResult closes the modal dialog with OK once the climate is loaded.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        Dim r As DataRowView = Selezione()
        If r Is Nothing Then Exit Sub
        If MessageBox.Show($"Eliminare la località ""{r("nome")}"" dall'archivio?", "Archivio località", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Elimina(CInt(r("IDloc")))
        ' The list is reloaded so the deleted location disappears from the grid.
        Carica()
    End Sub
End Class
