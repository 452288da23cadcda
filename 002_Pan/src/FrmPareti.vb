''' <summary>
''' Strutture del progetto: elenco e modifica. Ogni nodo sotto "Elenco strutture" corrisponde alla
''' struttura Prog.Pareti con lo stesso indice.
''' </summary>
Public Class FrmPareti
    Inherits Form

    ''' <summary>Struttura in modifica; Nothing per l'elenco delle strutture del progetto.</summary>
    Public parete As ClsParetePan

    ''' <summary>
    ''' Used only when parete is Nothing. Row i shows Prog.Pareti(i), which is also the i-th node
    ''' under NodoPareti, so a row index can be used on either.
    ''' </summary>
    Private ReadOnly grdElenco As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' Used only when a structure is being edited. CreaEditor makes every column read-only except
    ''' the thickness column, and rows always mirror parete.materiali in order.
    ''' </summary>
    Private ReadOnly grdStrati As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly txtDescr As New TextBox With {.Width = 420}
    Private ReadOnly txtRsi As New TextBox With {.Width = 60}
    Private ReadOnly txtRse As New TextBox With {.Width = 60}
    Private ReadOnly lblPosiz As New Label With {.AutoSize = True}
    Private ReadOnly lblColore As New Label With {.AutoSize = True}
    Private ReadOnly lblRis As New Label With {.AutoSize = True, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
    Private ReadOnly btnTerra As New Button With {.Text = "Contro terra...", .AutoSize = True}

    Sub New()
        Inizializza(Me)
        Text = "Strutture"
    End Sub

    ''' <summary>
    ''' Looks up the child keyed "ndPareti" under the first root node of the main tree. Its children
    ''' are kept in step with Prog.Pareti by Aggiungi, Duplica and Elimina.
    ''' </summary>
    Private Shared ReadOnly Property NodoPareti As TreeNode
        Get
            Return FrmMainPan.TrvProg.Nodes(0).Nodes("ndPareti")
        End Get
    End Property

    ''' <summary>Aggiunge la struttura al progetto e il suo nodo all'albero.</summary>
    Public Sub Aggiungi(par As ClsPareteTermica)
        Prog.Pareti.Add(par)
        ' The new node goes at the end, matching the structure's place in the list, so the last
        ' index is passed to ScriviNodo.
        NodoPareti.Nodes.Add(New TreeNode(par.Descr))
        FrmMainPan.ScriviNodo(Prog.Pareti.Count - 1)
        ' The grid is rebuilt only when this instance is showing the list of structures.
        If Visible AndAlso parete Is Nothing Then ScriviElenco()
    End Sub

    ''' <summary>Inserisce una copia della struttura subito dopo di essa.</summary>
    Public Sub Duplica(index As Integer)
        ' The copy goes right after the source, so every later structure shifts down by one place.
        Dim cp As ClsParetePan = Prog.Pareti(index).Clone
        cp.Descr &= " (copia)"
        Prog.Pareti.Insert(index + 1, cp)
        NodoPareti.Nodes.Insert(index + 1, New TreeNode(cp.Descr))
        ' The nodes from the copy to the end are rewritten because each one now sits at a new
        ' index.
        For i As Integer = index + 1 To Prog.Pareti.Count - 1
            FrmMainPan.ScriviNodo(i)
        Next
        If Visible AndAlso parete Is Nothing Then ScriviElenco()
    End Sub

    ''' <summary>Toglie la struttura dal progetto e dall'albero, chiudendo le pagine aperte.</summary>
    Public Sub Elimina(index As Integer)
        If MessageBox.Show($"Eliminare la struttura ""{Prog.Pareti(index).Descr}""?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Every open child page is closed before the removal, so none is left showing a structure
        ' whose index has shifted or no longer exists.
        For Each frm As Form In FrmMainPan.MdiChildren
            frm.Close()
        Next
        Prog.Pareti.RemoveAt(index)
        NodoPareti.Nodes.RemoveAt(index)
        ' Selecting the parent node moves the tree off the deleted entry.
        FrmMainPan.TrvProg.SelectedNode = NodoPareti
    End Sub

    ''' <summary>Salva la struttura nell'archivio utente, chiedendo prima di sovrascriverne una omonima.</summary>
    Public Sub Salva(index As Integer)
        ' C starts as Si. The confirmation message is shown only if C is still above zero after
        ' the save.
        Dim C As ZenvozoIO.Salva = ZenvozoIO.Salva.Si
        Prog.Pareti(index).Salva(connUte, C)
        If C > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub

    Private Sub FrmPareti_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The same form serves two views: the list of structures when parete is Nothing, and the
        ' structure editor otherwise.
        If parete Is Nothing Then CreaElenco() Else CreaEditor()
    End Sub

    ''' <summary>
    ''' A top-docked strip that wraps its controls onto extra lines when the form is narrow.
    ''' </summary>
    Private Shared Function Barra(ParamArray ctl() As Control) As FlowLayoutPanel
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .WrapContents = True}
        pnl.Controls.AddRange(ctl)
        Return pnl
    End Function

    Private Shared Function Pulsante(testo As String, azione As Action) As Button
        Dim btn As New Button With {.Text = testo, .AutoSize = True}
        AddHandler btn.Click, Sub() azione()
        Return btn
    End Function

#Region "Elenco"
    Private Sub CreaElenco()
        Text = "Elenco strutture"
        For Each c In {"Descrizione", "Esposizione", "U [W/m²K]", "Yie [W/m²K]", "Muffa", "Condensa"}
            grdElenco.Columns.Add(c, c)
        Next
        grdElenco.RowHeadersWidth = 50
        AddHandler grdElenco.CellFormatting, AddressOf Verdetto
        ' Opening a structure is done by selecting its node in the tree. Clicks on the header row
        ' (index -1) are ignored.
        AddHandler grdElenco.CellDoubleClick, Sub(s, ev) If ev.RowIndex >= 0 Then FrmMainPan.TrvProg.SelectedNode = NodoPareti.Nodes(ev.RowIndex)
        Controls.Add(grdElenco)
        ' "Nuova struttura" builds an empty structure on the project climate and passes it through
        ' Aggiungi, so the list, the tree and the grid are all updated.
        Controls.Add(Barra(Pulsante("Nuova struttura", Sub() Aggiungi(New ClsParetePan(Prog.Clima) With {.Descr = "Nuova struttura"})),
                           Pulsante("Dall'archivio...", Sub() FrmMainPan.ArchivioStruttureToolStripMenuItem.PerformClick()),
                           Pulsante("Duplica", Sub() If grdElenco.CurrentRow IsNot Nothing Then Duplica(grdElenco.CurrentRow.Index)),
                           Pulsante("Elimina", Sub() If grdElenco.CurrentRow IsNot Nothing Then Elimina(grdElenco.CurrentRow.Index))))
        ScriviElenco()
    End Sub

    Private Sub ScriviElenco()
        ' The grid is rebuilt from scratch, so row i always matches Prog.Pareti(i). Each structure
        ' fills its own row through ScriviRiga.
        grdElenco.Rows.Clear()
        For i As Integer = 0 To Prog.Pareti.Count - 1
            grdElenco.Rows.Add()
            Prog.Pareti(i).ScriviRiga(grdElenco, i)
        Next
    End Sub

    ''' <summary>Le verifiche di muffa e condensa hanno il codice nel Tag: qui diventano il simbolo.</summary>
    Private Sub Verdetto(sender As Object, e As DataGridViewCellFormattingEventArgs)
        ' Only columns 4 and 5 (mould and condensation) carry a result code. The other columns,
        ' and any cell without a Tag, keep their normal text.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 4 Then Exit Sub
        Dim tag = grdElenco.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
        If tag Is Nothing Then Exit Sub
        ' The code in the Tag is turned into a symbol, colour and font. Only the displayed value
        ' changes; the Tag itself is left as it is.
        Dim r = SetComparisonResult(CByte(tag))
        e.Value = r.Item1.ToString
        e.CellStyle.ForeColor = r.Item2
        e.CellStyle.Font = r.Item3
    End Sub
#End Region

#Region "Modifica"
    Private Sub CreaEditor()
        Text = "Struttura"
        For Each c In {"Cat.", "Descrizione", "s [cm]", "λ [W/mK]", "ρ [kg/m³]", "c [J/kgK]", "μ", "R [m²K/W]"}
            grdStrati.Columns.Add(c, c)
        Next
        grdStrati.Columns(1).FillWeight = 400
        For Each col As DataGridViewColumn In grdStrati.Columns
            ' Only the thickness column (index 2) can be edited. The other properties of a layer
            ' come from the materials archive.
            col.ReadOnly = col.Index <> 2
        Next
        ' Spessore_Modificato runs once the user has finished editing a thickness cell.
        AddHandler grdStrati.CellEndEdit, AddressOf Spessore_Modificato
        txtDescr.Text = parete.Descr
        AddHandler txtDescr.Validated, Sub()
                                           parete.Descr = txtDescr.Text
                                           Aggiorna()
                                       End Sub
        ' Le caselle mostrano Rs arrotondate: si riscrivono solo se l'utente le ha cambiate.
        AddHandler txtRsi.Validated, Sub()
                                         ' The box shows Rs rounded to two decimals. Writing it
                                         ' back unchanged would replace the stored value with the
                                         ' rounded one.
                                         If txtRsi.Modified Then parete.Rsi = ZenvozoUtil.Val(txtRsi.Text)
                                         Aggiorna()
                                     End Sub
        AddHandler txtRse.Validated, Sub()
                                         If txtRse.Modified Then parete.Rse = ZenvozoUtil.Val(txtRse.Text)
                                         Aggiorna()
                                     End Sub
        AddHandler btnTerra.Click, Sub()
                                       ' The ground-contact dialog is handed the structure being
                                       ' edited. Aggiorna then shows whatever the dialog changed.
                                       FrmControTerra.parete = parete
                                       FrmControTerra.ShowDialog()
                                       Aggiorna()
                                   End Sub
        ' The grid is added before the top-docked bars so that the bars take the top edge and the
        ' grid fills the space left below them.
        Controls.Add(grdStrati)
        Controls.Add(New Label With {.Text = "Strati dall'esterno (primo) all'interno (ultimo)", .Dock = DockStyle.Top})
        Controls.Add(Barra(Pulsante("Aggiungi strato...", AddressOf AggiungiStrato), Pulsante("Togli", AddressOf TogliStrato),
                           Pulsante("Su", Sub() SpostaStrato(-1)), Pulsante("Giù", Sub() SpostaStrato(1)),
                           Pulsante("μ variabile...", AddressOf MuVariabile)))
        Controls.Add(Barra(lblRis))
        Controls.Add(Barra(Pulsante("Colore esterno...", AddressOf ScegliColore), lblColore,
                           Pulsante("Igrotermia...", Sub()
                                                         FrmCarDina.parete = parete
                                                         FrmCarDina.ShowDialog()
                                                         Aggiorna()
                                                     End Sub),
                           Pulsante("Sostenibilità...", Sub()
                                                            FrmParSost.parete = parete
                                                            FrmParSost.Show()
                                                        End Sub)))
        Controls.Add(Barra(New Label With {.Text = "Rsi [m²K/W]", .AutoSize = True}, txtRsi, Pulsante("Calcola...", Sub() CalcolaRs(1)),
                           New Label With {.Text = "Rse [m²K/W]", .AutoSize = True}, txtRse, Pulsante("Calcola...", Sub() CalcolaRs(0))))
        Controls.Add(Barra(Pulsante("Posizione...", AddressOf ScegliPosizione), lblPosiz, btnTerra))
        Controls.Add(Barra(New Label With {.Text = "Descrizione", .AutoSize = True}, txtDescr))
        Aggiorna()
    End Sub

    ''' <summary>Ricalcola, riscrive la pagina e i nodi della struttura nell'albero.</summary>
    Private Sub Aggiorna()
        parete.CalcU()
        txtRsi.Text = parete.Rsi.ToString("0.00")
        txtRse.Text = parete.Rse.ToString("0.00")
        lblPosiz.Text = $"{parete.OrientDescr} - interno: {TipoAmbDescr(parete.BsupI)}, esterno: {TipoAmbDescr(parete.BsupE)}"
        ' Ground-contact data applies only when the external environment is SpazioContr or
        ' SolaioSosp.
        btnTerra.Enabled = parete.BsupE = TipoAmb.SpazioContr OrElse parete.BsupE = TipoAmb.SolaioSosp
        lblColore.Text = $"{parete.SupEst.nome} α = {parete.SupEst.AlphaEq:0.00}"
        lblColore.BackColor = parete.SupEst.Colore
        ' Lo strato corrente resta tale dopo la riscrittura della griglia.
        Dim corr As Integer = If(grdStrati.CurrentRow Is Nothing, -1, grdStrati.CurrentRow.Index)
        grdStrati.Rows.Clear()
        For Each m In parete.materiali
            ' Thickness is stored in metres and shown in centimetres. A negative μ marks a layer
            ' whose μ depends on humidity and is shown as "var.".
            grdStrati.Rows.Add(m.cat, m.Descr, (m.Spess * 100).ToString("0.0#"), m.Lambda, m.Rho, m.C, If(m.Mu < 0, "var.", m.Mu.ToString), m.Res.ToString("0.000"))
        Next
        If corr >= 0 AndAlso corr < grdStrati.Rows.Count Then grdStrati.CurrentCell = grdStrati.Rows(corr).Cells(1)
        lblRis.Text = $"U = {parete.U:0.000} W/m²K     Yie = {parete.Yie:0.000} W/m²K     s = {parete.Spess:0.000} m     Ms = {parete.MassaSupInt:0} kg/m²"
        ' The nodes are rewritten only when what they show changes: rewriting them removes the
        ' selected node, and the tree then opens another page.
        Dim nodi As String = $"{parete.Descr}|{parete.materiali.Any}|{parete.BsupE}|{parete.BsupI}"
        ' IndexOf gives the node position, because the nodes follow the order of Prog.Pareti.
        If nodi <> nodiScritti Then FrmMainPan.ScriviNodo(Prog.Pareti.IndexOf(parete))
        nodiScritti = nodi
    End Sub
    ''' <summary>
    ''' Starts as Nothing, while the key built in Aggiorna always contains "|", so the first
    ''' Aggiorna always rewrites the nodes.
    ''' </summary>
    Private nodiScritti As String

    Private Sub Spessore_Modificato(sender As Object, e As DataGridViewCellEventArgs)
        ' The cell text is in centimetres, with a comma or a point: "12,5" becomes 12.5 and then
        ' 0.125 m. A non-numeric or empty cell gives 0.
        parete.materiali(e.RowIndex).Spess = ZenvozoUtil.Val(grdStrati.Rows(e.RowIndex).Cells(2).Value?.ToString) / 100
        ' Aggiorna clears and rebuilds the grid rows, so it is queued to run after this edit event
        ' has finished instead of inside it.
        BeginInvoke(New Action(AddressOf Aggiorna))
    End Sub

    ''' <summary>Strato scelto dagli archivi dei materiali, inserito dopo quello selezionato.</summary>
    Private Sub AggiungiStrato()
        Using dlg As New Form With {.Text = "Scegli il materiale", .Size = New Size(830, 560), .StartPosition = FormStartPosition.CenterParent}
            Dim uc As New UcArchMat With {.Dock = DockStyle.Fill}
            Dim ok As New Button With {.Text = "Inserisci", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 36}
            dlg.Controls.Add(uc)
            dlg.Controls.Add(ok)
            ' Nothing is inserted when the dialog is closed without "Inserisci", when no material
            ' is selected, or when the material has no description.
            If dlg.ShowDialog(Me) <> DialogResult.OK OrElse uc.materiale Is Nothing OrElse uc.materiale.Descr = "" Then Exit Sub
            ' A clone is inserted, so editing the layer does not change the material held by the
            ' archive control.
            InserisciStrato(uc.materiale.Clone)
        End Using
    End Sub

    Friend Sub InserisciStrato(mat As ClsMateriale)
        ' The layer goes after the current row, or at the end when no row is selected. That also
        ' covers an empty structure, where it becomes the only layer.
        parete.materiali.Insert(If(grdStrati.CurrentRow Is Nothing, parete.materiali.Count, grdStrati.CurrentRow.Index + 1), mat)
        Aggiorna()
        ' The rebuilt grid loses the current row, so the new layer is selected again by its
        ' position in materiali.
        grdStrati.CurrentCell = grdStrati.Rows(parete.materiali.IndexOf(mat)).Cells(1)
    End Sub

    Private Sub TogliStrato()
        If grdStrati.CurrentRow Is Nothing Then Exit Sub
        parete.materiali.RemoveAt(grdStrati.CurrentRow.Index)
        Aggiorna()
    End Sub

    Private Sub SpostaStrato(verso As Integer)
        If grdStrati.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = grdStrati.CurrentRow.Index
        ' Moves that would go past either end are ignored. For example, "Su" on the first layer
        ' gives i + verso = -1, and nothing happens.
        If i + verso < 0 OrElse i + verso >= parete.materiali.Count Then Exit Sub
        Dim m = parete.materiali(i)
        parete.materiali.RemoveAt(i)
        parete.materiali.Insert(i + verso, m)
        Aggiorna()
        ' The selection follows the moved layer to its new row.
        grdStrati.CurrentCell = grdStrati.Rows(i + verso).Cells(1)
    End Sub

    ''' <summary>Spessore d'aria equivalente in funzione dell'umidità relativa: lo strato ha μ = -1.</summary>
    Private Sub MuVariabile()
        If grdStrati.CurrentRow Is Nothing Then Exit Sub
        Dim m = parete.materiali(grdStrati.CurrentRow.Index)
        Using frm As New FrmMuVar With {.ur = m.CarDina.Sd.X, .sd = m.CarDina.Sd.Vx}
            frm.ShowDialog(Me)
            ' ur comes back as Nothing when the dialog is closed without confirming. In that case
            ' the layer is left unchanged.
            If frm.ur Is Nothing Then Exit Sub
            m.CarDina.Sd.X = frm.ur
            m.CarDina.Sd.Vx = frm.sd
            ' μ = -1 marks the layer as using the humidity-dependent curve. The grid shows it as
            ' "var.".
            m.Mu = -1
        End Using
        Aggiorna()
    End Sub

    Private Sub ScegliPosizione()
        Using frm As New FrmPosiz
            If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            parete.Orient = frm.orient
            parete.BsupI = frm.bSupI
            parete.BsupE = frm.bSupE
        End Using
        Aggiorna()
    End Sub

    ''' <summary>Resistenza superficiale interna (bInt 1) o esterna (bInt 0) calcolata con FrmRs.</summary>
    Private Sub CalcolaRs(bInt As Byte)
        Using frm As New FrmRs With {.bInt = bInt, .orient = parete.Orient}
            If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' bInt 1 sets the internal resistance; any other value sets the external one.
            If bInt = 1 Then parete.Rsi = frm.Rs Else parete.Rse = frm.Rs
        End Using
        Aggiorna()
    End Sub

    Private Sub ScegliColore()
        Using frm As New FrmColore
            frm.ShowDialog(Me)
            ' IDcol 0 means no colour was chosen, so the current finish is kept.
            If frm.IDcol = 0 Then Exit Sub
            ' The external surface finish is reloaded from the user archive table RGBalpha, using
            ' the chosen colour id.
            parete.SupEst.Apri(connUte, "RGBalpha", frm.IDcol)
        End Using
        Aggiorna()
    End Sub
#End Region
End Class
