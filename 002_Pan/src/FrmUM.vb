' Lets the user edit a wall's list of thermal bridges and compare its U values against their
' limits. The wall's Ponti collection is the master list, and every add, remove or import goes to
' it. The grid shows a BindingList copy of that collection. When Ponti raises CollectionChanged,
' the copy is rebuilt and any sort is cleared. Aggiorna then rereads the four U values into GrdU,
' so parete must be assigned before the form loads.
Imports System.ComponentModel
Imports it.zenvozo.base

Public Class FrmUm
    ''' <summary>
    ''' Wall being edited; Load and every event handler dereference it without a null check.
    ''' </summary>
    Public parete As ClsParetePan
    ''' <summary>
    ''' Display copy of parete.Ponti; sorting reorders only this list, never Ponti itself.
    ''' </summary>
    Private blPon As BindingList(Of ClsGiunto)
    Private bsPon As New BindingSource
    ''' <summary>
    ''' Last sort direction per bound property name, True meaning ascending; emptied whenever the
    ''' list is rebuilt from Ponti.
    ''' </summary>
    Private _sortDirections As New Dictionary(Of String, Boolean)
    ''' <summary>
    ''' Kept in a field so FormClosed can detach the same delegate that Load attached.
    ''' </summary>
    Private pontiHandler As Specialized.NotifyCollectionChangedEventHandler

    Public Sub New()

        ' InitializeComponent() chiama il metodo Designer.
        InitializeComponent()
        Prog.ColForm(Me)
        BtnImportPon.BackColor = colIris

        'GrdU
        GrdU.Rows.Add(2)
        ' Row 0 and row 1 are the fixed rows Aggiorna writes into.
        GrdU.Rows(0).HeaderCell.Value = "U sezione corrente"
        GrdU.Rows(1).HeaderCell.Value = "U con ponti termici"

        'GrdPon
        For Each ti In categoriePonti
            ' Only categories whose Item2 is greater than zero are offered in the Tipo combo
            ' column.
            If ti.Value.Item2 > 0 Then
                CType(GrdPon.Columns(1), DataGridViewComboBoxColumn).Items.Add($"{ti.Key} - {ti.Value.Item1}")
            End If
        Next


    End Sub

    Private Sub FrmUm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Skips binding in the designer, where parete is not set.
        If LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then

            With GrdPon
                .AutoGenerateColumns = False
                .Columns(0).DataPropertyName = "Descr"
                .Columns(1).DataPropertyName = "Tipo"
                .Columns(2).DataPropertyName = "Psi"
                .Columns(3).DataPropertyName = "BposIsoDescr"
                .Columns(4).DataPropertyName = "PsiLim"
                .Columns(5).DataPropertyName = "Lungh0"
                .Columns(6).DataPropertyName = "Perc0"
            End With

            blPon = New BindingList(Of ClsGiunto)(parete.Ponti.ToList)
            bsPon.DataSource = blPon
            GrdPon.DataSource = bsPon
            ' Rebuilds the copy with notifications off and then does a single ResetBindings, so
            ' the grid redraws once. Sort state and glyphs are reset because the rebuilt list
            ' follows Ponti's order again.
            pontiHandler = Sub()
                               blPon.RaiseListChangedEvents = False
                               blPon.Clear()
                               parete.Ponti.ToList.ForEach(Sub(x) blPon.Add(x))
                               blPon.RaiseListChangedEvents = True
                               blPon.ResetBindings()
                               _sortDirections.Clear()
                               For Each c As DataGridViewColumn In GrdPon.Columns
                                   c.HeaderCell.SortGlyphDirection = SortOrder.None
                               Next
                               Aggiorna()
                           End Sub
            AddHandler parete.Ponti.CollectionChanged, pontiHandler

            Aggiorna()
            TxtArea.Text = parete.Area.ToString("0.00")
        End If

    End Sub

    Private Sub Aggiorna()

        Dim uconfr = parete.UConfr
        Dim uconflim = parete.Ulim
        Dim upr = parete.Upt
        Dim Uplim = parete.UptLim

        With GrdU
            .Rows(0).Cells(0).Value = uconfr
            .Rows(0).Cells(1).Value = uconflim
            ' Convert.ToByte turns True into 1 and False into 0. For example, 0.30 against a limit
            ' of 0.35 passes 1, and SetComparisonResult returns the text and colour for the result
            ' cell.
            Dim valRes = SetComparisonResult(Convert.ToByte(uconfr <= uconflim))
            .Rows(0).Cells(2).Value = valRes.Item1
            .Rows(0).Cells(2).Style.ForeColor = valRes.Item2

            .Rows(1).Cells(0).Value = upr
            .Rows(1).Cells(1).Value = Uplim
            valRes = SetComparisonResult(Convert.ToByte(upr <= Uplim))
            .Rows(1).Cells(2).Value = valRes.Item1
            .Rows(1).Cells(2).Style.ForeColor = valRes.Item2

        End With

    End Sub

    Private Sub TxtArea_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtArea.KeyUp

        ' Runs on every key release, so the area and U values follow each keystroke.
        parete.Area = ZenvozoUtil.Val(TxtArea.Text)
        Aggiorna()

    End Sub

    Private Sub FrmUm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Detaches from Ponti so the wall's collection no longer calls into a closed form.
        If pontiHandler IsNot Nothing AndAlso parete IsNot Nothing Then
            RemoveHandler parete.Ponti.CollectionChanged, pontiHandler
            pontiHandler = Nothing
        End If

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        ' Set before Close so the caller reading the dialog result sees OK.
        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click

        DialogResult = DialogResult.Cancel
        Close()

    End Sub

    Private Sub BtnImportPon_Click(sender As Object, e As EventArgs) Handles BtnImportPon.Click

        Dim cmd As IDbCommand
        Dim isSQLite As Boolean

        Dim ofdlg As New OpenFileDialog With {.Filter = "File IRIS (*.iris)|*.iris",
                                              .RestoreDirectory = False}

        If ofdlg.ShowDialog <> DialogResult.Cancel Then

            Using sr As New IO.StreamReader(ofdlg.FileName)
                ' SQLite database files begin with the header text "SQLite". Any other file is
                ' opened as an Access MDB through OleDb.
                isSQLite = If(sr.ReadLine, "").StartsWith("SQLite")
            End Using

            Dim conn As IDbConnection
            If isSQLite Then
                conn = New SQLite.SQLiteConnection(StringaConn(TipoConn.SQLite, ofdlg.FileName, ""))
                cmd = New SQLite.SQLiteCommand("", conn)
            Else
                conn = New OleDb.OleDbConnection(StringaConn(TipoConn.MDB, ofdlg.FileName, ""))
                cmd = New OleDb.OleDbCommand("", conn)
            End If

            Try
                conn.Open()
                Using FrmElenco As New FrmImporta With {.item = New ClsGiunto, .cmd = cmd}
                    ' Each imported item goes into parete.Ponti, whose CollectionChanged handler
                    ' rebuilds the grid.
                    FrmElenco.CallAddItem = Sub(item As ClsInvolucro) parete.Ponti.Add(DirectCast(item, ClsGiunto))
                    FrmElenco.GrdImp.Tag = 0
                    FrmElenco.ShowDialog()
                End Using

            Catch ex As Exception
                MessageBox.Show("Errore durante l'apertura del file: " & ex.Message,
                                "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Finally still runs after Exit Sub, so the connection is closed and disposed on
                ' failure too.
                Exit Sub
            Finally
                conn.Close()
                conn.Dispose()
            End Try

        End If

    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click

        parete.Ponti.Add(New ClsGiunto)

    End Sub

    Private Sub GrdPon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPon.CellClick

        ' Column 7 and any later columns have no bound property here and act as delete buttons.
        ' Removing from Ponti triggers the rebuild.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 7 Then
            Dim pon As ClsGiunto = GrdPon.Rows(e.RowIndex).DataBoundItem
            If MessageBox.Show($"Eliminare il ponte '{pon.Descr}'?", "Elimina",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                parete.Ponti.Remove(pon)
            End If
        End If

    End Sub

    Private Sub GrdPon_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdPon.ColumnHeaderMouseClick

        Dim prop As String
        With GrdPon.Columns(e.ColumnIndex)
            prop = .DataPropertyName
            If Not String.IsNullOrEmpty(prop) Then
                Dim ascending As Boolean = True

                'Check whether we already have a sort direction for this column
                If _sortDirections.ContainsKey(prop) Then
                    'Reverse direction from last time
                    ascending = Not _sortDirections(prop)
                    _sortDirections(prop) = ascending
                Else
                    'First time click : default to ascending
                    _sortDirections(prop) = True
                    ascending = True
                End If

                'Sort underlying source
                Dim newOrd = If(ascending,
                    blPon.OrderBy(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)),
                    blPon.OrderByDescending(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing))).ToList

                ' Refills the same BindingList instance, so bsPon and the grid stay bound to it.
                blPon.RaiseListChangedEvents = False
                blPon.Clear()
                newOrd.ForEach(Sub(x) blPon.Add(x))
                blPon.RaiseListChangedEvents = True
                blPon.ResetBindings()

                ' Only the clicked column keeps a glyph; the loop clears the glyphs on every other
                ' column.
                .HeaderCell.SortGlyphDirection = If(ascending, SortOrder.Ascending, SortOrder.Descending)
                For Each c As DataGridViewColumn In GrdPon.Columns
                    If c IsNot GrdPon.Columns(e.ColumnIndex) Then
                        c.HeaderCell.SortGlyphDirection = SortOrder.None
                    End If
                Next


            End If
        End With
    End Sub

    Private Sub GrdPon_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdPon.DataBindingComplete
        ' Row headers show each bridge's 1-based position in parete.Ponti, not in the grid. With
        ' Ponti [A, B, C] sorted descending, the top row C still shows 3.
        For I = 0 To GrdPon.Rows.Count - 1
            Dim pon = DirectCast(GrdPon.Rows(I).DataBoundItem, ClsGiunto)
            Dim indx = parete.Ponti.ToList.IndexOf(pon)
            GrdPon.Rows(I).HeaderCell.Value = (indx + 1).ToString
        Next
        ' Clears the current cell in both grids, so no cell starts out selected after binding.
        GrdPon.CurrentCell = Nothing
        GrdU.CurrentCell = Nothing
    End Sub

    Private Sub GrdPon_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles GrdPon.CellParsing

        If e.RowIndex >= 0 Then
            If e.DesiredType.Name = "Double" Then
                Dim valNum As Double
                ' Accepts either decimal mark by first swapping commas for dots under invariant
                ' culture, so "0,15" becomes 0.15. If that fails, it retries with dots swapped for
                ' commas.
                If Double.TryParse(e.Value.ToString.Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, valNum) OrElse
                   Double.TryParse(e.Value.ToString.Replace(".", ","), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, valNum) Then
                    e.ParsingApplied = True
                    e.Value = valNum
                Else
                    ' Leaves conversion to the grid's default parsing, which can end in DataError.
                    e.ParsingApplied = False
                End If
            End If
        End If

    End Sub

    Private Sub GrdPon_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GrdPon.DataError

        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            MessageBox.Show("Inserisci un valore numerico")
            ' Cancels the error, writes 0 into the cell and abandons any pending edit, so the user
            ' never stays in a cell holding unparsable text.
            e.Cancel = True
            GrdPon.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            If GrdPon.IsCurrentCellDirty Then GrdPon.CancelEdit()
        End If

    End Sub

    Private Sub GrdPon_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdPon.CurrentCellDirtyStateChanged

        'toglie il focus al bordo della cella corrente e scatena l'evento CellValueChanged
        If GrdPon.IsCurrentCellDirty AndAlso
            TypeOf GrdPon.CurrentCell Is DataGridViewComboBoxCell Then
            ' Commits a combo choice at once, so a Tipo change updates the bound bridge and the U
            ' values without the user leaving the cell.
            GrdPon.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Aggiorna()
        End If

    End Sub

    Private Sub GrdPon_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPon.CellValueChanged

        ' Focus moves focus to the grid and returns whether that worked. Edits from column 1
        ' onward are then pushed to the bound bridge before the U values are recomputed.
        If GrdPon.Focus AndAlso e.RowIndex >= 0 AndAlso
            e.ColumnIndex >= 1 Then
            bsPon.EndEdit()
            Aggiorna()
        End If

    End Sub

    Private Sub BtnInfoC_Click(sender As Object, e As EventArgs) Handles btnInfoC.Click

        ' Uses the default FrmInfo instance, setting its image and height before showing it
        ' modally.
        FrmInfo.PicInfo.Image = My.Resources.Upt
        FrmInfo.Height = 660
        FrmInfo.ShowDialog()

    End Sub
End Class
