' Main window of the program: a tree on the left mirrors the current project in modPan.Prog, and
' selecting a node opens the matching page next to it. The project itself lives in shared module
' state (modPan.Prog and the file name sFile). Every menu action that replaces it follows the same
' order: ask whether to save, change Prog, close the open pages with PulisciForm, then rebuild the
' tree with CaricaProg, which calls ScriviNodo for each wall. Wall nodes are found by position, so
' their order must match Prog.Pareti. Closing asks to save, and closing the form also closes the
' database connections.
Imports Pan.modCom
Imports System.Data.SQLite
Imports System.Data
Imports it.zenvozo.base

Public Class FrmMainPan

    ''' <summary>
    ''' Download address for the update link, filled in at load from the update check. While it
    ''' stays empty, the link opens a fixed fallback address instead.
    ''' </summary>
    Private lnkDl As String = ""
    ''' <summary>
    ''' Rebuilds the result entries under one wall node, whose position must equal Index in
    ''' Prog.Pareti. Walls without materials get no children.
    ''' </summary>
    Public Sub ScriviNodo(ByVal Index As Integer)
        Dim par As ClsParetePan
        Dim nd_par As TreeNode

        par = Prog.Pareti(Index)
        nd_par = TrvProg.Nodes(0).Nodes("ndPareti").Nodes(Index)

        nd_par.Text = par.Descr
        nd_par.Nodes.Clear()

        If par.materiali.Any Then
            Dim cPos As Integer

            nd_par.Nodes.Add(New TreeNode("Trasmittanze"))
            nd_par.Nodes.Add(New TreeNode("Rischio muffa"))
            ' cPos starts at the index of "Tempo di asciugatura", 2, so the optional entries are
            ' inserted ahead of it. The later entries keep that order and "Relazione" stays last.
            cPos = nd_par.Nodes.Add(New TreeNode("Tempo di asciugatura"))
            nd_par.Nodes.Add(New TreeNode("Relazione"))

            ' Condensation entries are left out only when both surface settings say there is
            ' nothing to compute. Since EN_ISO_13786 fails the first test, the phase-shift entry
            ' below can only appear when these entries do.
            If Not (par.BsupE = Enu3DI6.CalcoloNonPresente And par.BsupI = Enu4DI7.BCostante) Then
                nd_par.Nodes.Insert(cPos, New TreeNode("Condensa interstiziale"))
                cPos += 1
                If TypeOf modPan.Prog.Clima Is ClsClimaOra Then nd_par.Nodes.Insert(cPos, New TreeNode("Condensa interstiziale oraria"))
            End If

            ' With hourly climate and EN_ISO_13786, cPos is 3 after the inserts. The entry goes in
            ' at 4, after "Condensa interstiziale oraria" and before "Tempo di asciugatura".
            ' AfterSelect matches these nodes by their text, so the labels must stay identical
            ' there.
            If par.BsupE = Enu3DI6.EN_ISO_13786 AndAlso
               TypeOf modPan.Prog.Clima Is ClsClimaOra Then nd_par.Nodes.Insert(cPos + 1, New TreeNode("Sfasamento e attenuazione"))
        End If
    End Sub

    ''' <summary>
    ''' This gives the area left for child forms. For example, a form 1280 wide with pnlLeft at 208
    ''' leaves 1072. A height of 740, minus the menu at 24 and pnlZenvozo at 68, leaves 648.
    ''' </summary>
    Public Function MisuraInt() As Size
        MisuraInt.Width = Me.Width - pnlLeft.Width
        MisuraInt.Height = Me.Height - MenuStrip.Height - pnlZenvozo.Height
    End Function
    Private Sub FrmMainPan_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed
        ' The empty Catch means that a failure in any close skips the ones after it, without a
        ' message.
        Try
            If ZenvozoIO.conn.State = ConnectionState.Open Then ZenvozoIO.conn.Close()
            If ZenvozoIO.connUte.State = ConnectionState.Open Then ZenvozoIO.connUte.Close()
            If modPan.Prog.Clima.ConnCliUte.State = Data.ConnectionState.Open Then modPan.Prog.Clima.ConnCliUte.Close()
            ChiudiConnServer()
        Catch : End Try
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        lblZenvozo.Text = "Pan " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        TrvProg.Nodes(0).Expand()
    End Sub

    Private Sub PulisciForm()
        'chiude tutte le form tranne la principale
        On Error Resume Next
        ' The loop counts down because each Close removes a form from OpenForms and shifts the
        ' later indexes. On Error Resume Next lets the loop go on past a form that fails to close.
        For index As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            If Not My.Application.OpenForms.Item(index) Is Me Then My.Application.OpenForms.Item(index).Close()
        Next
    End Sub

    Private Sub GuidaMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuidaMenuItem.Click
        System.Diagnostics.Process.Start(percorsoAppl & "\MANUALE\ManualePAN8.1.pdf")
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        frmAbout.Show()
    End Sub


    Private Sub CaricaProg()
        ' BeginUpdate and EndUpdate hold off repainting while every wall node is dropped and
        ' rebuilt in list order. That order keeps the node indexes equal to the indexes in
        ' Prog.Pareti.
        With TrvProg
            .BeginUpdate()
            .Nodes(0).Nodes("ndPareti").Nodes.Clear
            For Each par In modPan.Prog.Pareti
                .Nodes(0).Nodes("ndPareti").Nodes.Add(New TreeNode() With {.Text = par.Descr})
                ScriviNodo(modPan.Prog.Pareti.IndexOf(par))
            Next

            .CollapseAll()
            .Nodes(0).Expand()
            .Nodes(0).Nodes("ndPareti").Expand()

            ' Clearing the selection first makes the next assignment count as a change, so
            ' AfterSelect runs and opens the project page.
            .SelectedNode = Nothing
            .SelectedNode = TrvProg.Nodes("ndProg")
            .EndUpdate()
        End With

        With Me
            ' With an empty sFile, as after "Nuovo", the title ends in the bare prefix.
            .Text = "PAN 8 - " & sFile
        End With

    End Sub

    Private Sub ImportaDaDatabaseEsterniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDaDatabaseEsterniToolStripMenuItem.Click
        Dim fImpDB As New FrmImportaDB

        fImpDB.ShowDialog()
    End Sub

    Private Sub ImpostaPercorsoDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostaPercorsoDatabaseToolStripMenuItem.Click
        Dim dlgApri As New OpenFileDialog With {.InitialDirectory = percorsoDb,
                                                .Filter = "File zenvozoU.db|zenvozoU.db",
                                                .Title = "Seleziona il file di archivio utente"}

        If dlgApri.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The previous folder is kept in ZenvozoIO before the new one is stored. The new one
            ' is also written to percorsoDb.txt in the user folder, so it can be read again later.
            ' After that, the user connection is reopened and activation is checked again, with a
            ' callback that shows this form.
            ZenvozoIO.old_percorsoDb = percorsoDb
            percorsoDb = IO.Path.GetDirectoryName(dlgApri.FileName)
            System.IO.File.WriteAllText(percorsoUte & "\percorsoDb.txt", percorsoDb)

            MessageBox.Show(String.Format("Selezionato il percorso '{0}'", percorsoDb), "Modifica percorso archivio", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ApriConnUte()

            AvviaSoftware(VerifAttiv(True), Sub() Me.Show())
        End If
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub LnkAggiorn_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAggiorn.LinkClicked
        If lnkDl = "" Then
            System.Diagnostics.Process.Start("http://www.produttore.example/wp-content/uploads/2016/05/SetupPan70.zip")
        Else
            System.Diagnostics.Process.Start(lnkDl)
        End If
    End Sub

    Private Sub ArchivioMaterialiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ArchivioMaterialiToolStripMenuItem.Click
        FrmArchMat.ShowDialog()
    End Sub

    Private Sub MnuItemSalvaArch_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemSalvaArch.Click
        modIO.SalvaArch()
    End Sub

    Private Sub TrvProg_BeforeCollapse(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TrvProg.BeforeCollapse
        ' A collapse is cancelled when the pointer is over a node label. This way, clicking a
        ' label selects it without folding it, and only the glyph or the empty row area collapses.
        e.Cancel = TrvProg.HitTest(TrvProg.PointToClient(MousePosition)).Location = TreeViewHitTestLocations.Label
    End Sub

    Private Sub TrvProg_BeforeExpand(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TrvProg.BeforeExpand
        If TrvProg.HitTest(TrvProg.PointToClient(MousePosition)).Location <> TreeViewHitTestLocations.Label Then
            e.Cancel = False
        End If
    End Sub

    Private Sub VideoTutorialToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VideoTutorialToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/playlist?list=PLAYLIST_ID")
    End Sub

    Private Sub LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LicenzaDusoDeiSoftwareZENVOZOToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.produttore.example/software/LicenzaSoftware.pdf")
    End Sub

    Private Sub PnlLeft_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlLeft.MouseMove
        ' The part of the panel to the right of the tree acts as a splitter. Dragging with the
        ' left button sets the width to the pointer X plus 5, so releasing at X 300 leaves a panel
        ' 305 wide.
        If e.X > TrvProg.Left + TrvProg.Width Then
            pnlLeft.Cursor = Cursors.SizeWE
        Else
            pnlLeft.Cursor = Cursors.Default
        End If

        TrvProg.Cursor = Cursors.Default

        If e.Button = Windows.Forms.MouseButtons.Left Then pnlLeft.Width = e.X + 5

    End Sub

    ''' <summary>
    ''' Each node opens its page as an MDI child, after closing the previous one. Level 1 nodes are
    ''' told apart by Name and level 3 nodes by Text, since their indexes shift with the wall.
    ''' </summary>
    Private Sub TrvProg_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrvProg.AfterSelect
        ' Every page opened earlier is closed first, so only the page for the new node stays open.
        PulisciForm()
        Select Case e.Node.Level
            Case 0
                FrmDatiProg.Show()
            Case 1
                Select Case e.Node.Name
                    Case "ndClimaEst" : FrmClima.Show()
                    Case "ndClimaInt" : FrmClimaInt.Show()
                    Case "ndEdificio" : FrmDatiEdif.Show()
                    Case "ndPareti" : FrmPareti.Show()
                    Case "ndRelProg" : FrmRel.Show()
                End Select
            Case 2
                ' A wall node's index equals its position in Prog.Pareti because CaricaProg adds
                ' them in list order.
                FrmPareti.parete = modPan.Prog.Pareti(e.Node.Index)
                FrmPareti.Show()
            Case 3
                Dim par As ClsParetePan = modPan.Prog.Pareti(e.Node.Parent.Index)
                Select Case e.Node.Text
                    Case "Trasmittanze"
                        ' These two pages are new instances shown modally and disposed by Using.
                        ' The other pages are shared default instances shown without blocking,
                        ' which the next selection closes.
                        Using frm As New FrmUM With {.parete = par}
                            frm.ShowDialog(Me)
                        End Using
                    Case "Rischio muffa"
                        FrmFattTemp.parete = par
                        FrmFattTemp.Show()
                    Case "Condensa interstiziale"
                        FrmPress.parete = par
                        FrmPress.Show()
                    Case "Condensa interstiziale oraria"
                        FrmVapOra.parete = par
                        FrmVapOra.Show()
                    Case "Sfasamento e attenuazione"
                        FrmTempEst.parete = par
                        FrmTempEst.Show()
                    Case "Tempo di asciugatura"
                        FrmAsciug.parete = par
                        FrmAsciug.Show()
                    Case "Relazione"
                        Using frm As New FrmSelRel With {.parete = par}
                            frm.ShowDialog(Me)
                        End Using
                End Select
        End Select
    End Sub

    Private Sub TrvProg_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TrvProg.NodeMouseClick
        ' A click inside the node's text bounds expands it.
        If e.X > e.Node.Bounds.Left AndAlso e.X < e.Node.Bounds.Right Then
            If e.Node.Nodes.Count > 0 Then
                e.Node.Expand()
            End If
        End If
        ' A right click on a wall selects it first, which also opens its page through AfterSelect.
        ' The context menu items then work on TrvProg.SelectedNode.Index.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Node.Level = 2 Then
            TrvProg.SelectedNode = e.Node
            MnuParete.Show(TrvProg, e.Location)
        End If
    End Sub


    Private Sub DuplicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaToolStripMenuItem.Click
        FrmPareti.Duplica(TrvProg.SelectedNode.Index)
    End Sub


    Private Sub EliminaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem.Click
        FrmPareti.Elimina(TrvProg.SelectedNode.Index)
    End Sub


    Private Sub SalvaInArchivioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaInArchivioToolStripMenuItem.Click
        FrmPareti.Salva(TrvProg.SelectedNode.Index)
    End Sub

    Private Sub ArchivioStruttureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioStruttureToolStripMenuItem.Click

        Using FrmArcPar As New FrmApriPar
            With FrmArcPar
                .btnApriMany.Visible = True

                ' The archive form gets two delegates: one builds an empty wall bound to the
                ' current climate, the other hands a chosen wall to FrmPareti.Aggiungi.
                .CallNewParete = Function() New ClsParetePan(modPan.Prog.Clima)
                .CallAddParete = Sub(par As ClsPareteTermica) FrmPareti.Aggiungi(par)
            End With
            FrmArcPar.ShowDialog()
        End Using

    End Sub

    Private Async Sub MnuItemNuovo_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemNuovo.Click
        Dim resp As DialogResult

        ' The save prompt appears only when the project has walls. Cancel leaves everything as it
        ' was, and Yes waits for the save before the project is replaced.
        If modPan.Prog.Pareti.Any Then
            resp = MessageBox.Show("Salvare il progetto corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf resp = Windows.Forms.DialogResult.Yes Then
                Await modIO.SalvaProgPan
            End If
        End If

        modPan.Prog = New ClsProgPan
        modIO.sFile = ""
        PulisciForm()
        CaricaProg()
    End Sub

    Private Async Sub MnuItemSalva_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemSalva.Click
        Await modIO.SalvaProgPan()
    End Sub

    Private Async Sub MnuItemApriOpa_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemApri.Click
        Dim resp As DialogResult

        If modPan.Prog.Pareti.Any Then
            resp = MessageBox.Show("Salvare il progetto corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf resp = Windows.Forms.DialogResult.Yes Then
                Await modIO.SalvaProgPan
            End If
        End If

        Dim dlgLeggi As New OpenFileDialog() With {.Filter = "File PAN (*.pan)|*.pan"}
        resp = dlgLeggi.ShowDialog(Me)
        ' If the file dialog is cancelled, the current project stays loaded, even when it was just
        ' saved above.
        If resp = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            sFile = dlgLeggi.FileName
        End If

        Await modIO.ApriProgPan
        PulisciForm()
        CaricaProg()
    End Sub

    Private Async Sub FrmMainPan_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim resp As DialogResult

        ' The first pass always returns before the Try block, unless the user answers Yes. In that
        ' case the close is cancelled so the form stays open while the save is awaited. The
        ' handler is then removed, so the repeated Close runs without asking again. If the save
        ' fails, the form stays open with the error shown.
        If modPan.Prog.Pareti.Any Then
            resp = MessageBox.Show("Salvare il progetto corrente?", "Chiusura in corso", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If resp = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf resp = DialogResult.Yes Then
                e.Cancel = True
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        Try
            Await SalvaProgPan()
            RemoveHandler Me.FormClosing, AddressOf Me.FrmMainPan_FormClosing
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("Errore durante il salvataggio: {0}", ex.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Async Sub MnuItemSalvaNome_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemSalvaNome.Click
        Dim dlgSalva As New SaveFileDialog() With {.Filter = "File PAN (*.pan)|*.pan"}
        dlgSalva.ShowDialog(Me)
        ' A cancelled dialog leaves FileName empty, so nothing is saved and sFile keeps its old
        ' value.
        If String.IsNullOrEmpty(dlgSalva.FileName) Then Exit Sub
        sFile = dlgSalva.FileName
        Await modIO.SalvaProgPan
    End Sub
    Private Async Sub FrmMainPan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The splash is closed only if its default instance already exists. Checking the
        ' m_FrmSplash field does not create one, while referring to FrmSplash would.
        If My.Forms.m_FrmSplash IsNot Nothing Then FrmSplash.Close()

        ' VerificaAggiorn is called again for each value it gives. Element 0 is the new version
        ' text, with empty meaning no update, and element 1 is its download address.
        If String.IsNullOrEmpty(ZenvozoAttiv.VerificaAggiorn()(0)) Then
            lnkAggiorn.Visible = False
        Else
            lnkAggiorn.Text = "È disponibile la versione " & ZenvozoAttiv.VerificaAggiorn()(0) & ". Scaricala ora."
            lnkDl = ZenvozoAttiv.VerificaAggiorn()(1)
            lnkAggiorn.Visible = True
        End If

        If Command() <> "" Then
            ' A path given on the command line has its double quotes removed. The file is then
            ' opened, and the tree is rebuilt for it.
            sFile = Command().Replace(Chr(34), "")
            Await modIO.ApriProgPan()
            CaricaProg()
            Exit Sub
        End If

        Exit Sub
    End Sub

End Class
