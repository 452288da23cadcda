Imports System.Data.SQLite
Imports Pan

''' <summary>Risposte alle finestre che la prova apre e non attende: un Timer le trova e le guida.</summary>
Friend Module Dialoghi
    ''' <summary>A ogni giro del Timer, per ogni finestra aperta, agisce la prima regola che la riconosce.</summary>
    Function Rispondi(ParamArray regole() As Func(Of Form, Boolean)) As Timer
        ' A Windows Forms Timer raises Tick on the UI thread, so the rules run only while that
        ' thread pumps messages, for example inside a modal ShowDialog, a message box or
        ' Application.DoEvents.
        Dim t As New Timer With {.Interval = 150}
        ' Holds the forms already handed to the rules. HashSet.Add returns False for a form it
        ' already has, so each open form is dispatched once, not on every tick.
        Dim viste As New HashSet(Of Form)
        ' Ogni finestra una volta; l'azione va in coda, perché un Tick che apre una finestra modale ferma il Timer.
        AddHandler t.Tick, Sub()
                               ' ToList runs the whole filter, and its viste.Add side effect,
                               ' before any action is posted. Invisible forms are skipped and
                               ' picked up on a later tick once shown.
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso viste.Add(x)).ToList
                                   ' BeginInvoke posts the work to the form's queue, so Tick
                                   ' returns before a rule opens anything modal. Rules are tried
                                   ' in order and Any stops at the first one returning True. If
                                   ' none matches, the form leaves viste so the next tick offers
                                   ' it again.
                                   f.BeginInvoke(Sub() If Not regole.Any(Function(r) r(f)) Then viste.Remove(f))
                               Next
                           End Sub
        ' The caller disposes the returned timer through Using, which stops it, so rules stay
        ' active only inside that block.
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Lazily yields every descendant depth first, each child followed by its own subtree. The
    ''' control passed in is not included.
    ''' </summary>
    Function Tutti(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Tutti(x)))
    End Function

    ''' <summary>La finestra di scelta dei file di Mono: il nome nella casella, poi il tasto Apri.</summary>
    Function ScegliFile(file As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' The dialog is recognised by its framework namespace plus a descendant whose
                   ' type name is MWFFileView. Returning False lets the other rules try the
                   ' window.
                   If f.GetType.Namespace <> "System.Windows.Forms" OrElse Not Tutti(f).Any(Function(c) c.GetType.Name = "MWFFileView") Then Return False
                   ' The exact type-name check skips controls derived from ComboBox. First throws
                   ' if the dialog has no editable combo, which makes the test fail instead of
                   ' hang.
                   Tutti(f).OfType(Of ComboBox).First(Function(c) c.GetType.Name = "ComboBox" AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   ' Mnemonic ampersands are stripped, so a caption of "&Open" still matches.
                   Tutti(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Chiude con OK (o No) le finestre di messaggio.</summary>
    Function Messaggi(f As Form) As Boolean
        If f.GetType.Name <> "MessageBoxForm" Then Return False
        ' OK or No is preferred, so yes/no questions are answered No. A box with neither button is
        ' simply closed.
        Dim b = Tutti(f).OfType(Of Button).FirstOrDefault(Function(x) {"OK", "No"}.Contains(x.Text.Replace("&", "")))
        If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Return True
    End Function

    ''' <summary>
    ''' Matches a descendant by Name or by caption, which is why rules can pass either a control
    ''' name or a visible label. It throws if nothing matches or the match is not a Button. It
    ''' always returns True, so it can end a rule directly.
    ''' </summary>
    Function Premi(f As Control, nome As String) As Boolean
        DirectCast(Tutti(f).First(Function(c) c.Name = nome OrElse c.Text = nome), Button).PerformClick()
        Return True
    End Function
End Module

Public Class ArchiviTests
    ''' <summary>
    ''' Only thickness, conductivity and density vary. Category "ISO", C = 1000 and Mu = 10 are
    ''' fixed for every layer built here.
    ''' </summary>
    Private Shared Function Strato(descr As String, spess As Double, lambda As Double, rho As Double) As ClsMateriale
        Return New ClsMateriale With {.Descr = descr, .cat = "ISO", .Spess = spess, .Lambda = lambda, .Rho = rho, .C = 1000, .Mu = 10}
    End Function

    Private Shared Function Parete(descr As String, spessIso As Double) As ClsParetePan
        ' The wall uses the current project's climate, so Ambiente.Prepara must have run first.
        Dim p As New ClsParetePan(modPan.Prog.Clima) With {.Descr = descr}
        p.materiali.Add(Strato("Intonaco", 0.015, 0.7, 1400))
        p.materiali.Add(Strato("Lana di roccia", spessIso, 0.035, 100))
        ' U is computed here so that assertions comparing U of the original and of a reloaded wall
        ' have a value to compare.
        p.CalcU()
        Return p
    End Function

    Private Shared Function SpessArchivio(descr As String) As Double
        ' Reads the layer row with nr = 2 of the archived wall with this description. The
        ' assertions compare that value with the thickness given to the insulation layer of
        ' Parete.
        Using cmd As New SQLiteCommand("SELECT m.spess FROM pareti p JOIN paretiMat m ON m.IDpar=p.IDpar WHERE p.descr=@d AND m.nr=2", ZenvozoIO.connUte)
            cmd.Parameters.AddWithValue("@d", descr)
            ' ExecuteScalar returns the first matching row. CDbl turns a missing row into 0.
            Return CDbl(cmd.ExecuteScalar)
        End Using
    End Function

    <Fact>
    Public Sub StrutturaSalvataInArchivioTornaNelProgetto()
        Ambiente.Prepara()
        Dim frm = Global.Pan.My.MyProject.Forms.FrmMainPan
        ' While saving, only message boxes are answered.
        Using t = Rispondi(AddressOf Messaggi)
            frm.Show()
            Dim par = Parete("Parete archiviata", 0.1)
            ' Non-default values on fields outside the layers, so the round trip also checks they
            ' are stored and read back.
            par.BIso = True : par.CondSup.Tint = 18 : par.CondEsterne.Vvent = 2.5
            Global.Pan.My.MyProject.Forms.FrmPareti.Aggiungi(par)
            ' Selects the first wall under the ndPareti node of the project tree before using the
            ' save-to-archive menu item.
            frm.TrvProg.SelectedNode = frm.TrvProg.Nodes(0).Nodes("ndPareti").Nodes(0)
            frm.SalvaInArchivioToolStripMenuItem.PerformClick()
        End Using
        Dim trovata As Boolean
        Using t = Rispondi(AddressOf Messaggi,
                           Function(f)
                               If f.GetType IsNot GetType(FrmApriPar) Then Return False
                               Dim ap = DirectCast(f, FrmApriPar)
                               ' Records whether the archive list shows the saved wall, then ticks
                               ' the selection box and opens, so the wall is added back to the
                               ' project.
                               Dim riga = ap.grdPar.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) r.Cells(0).Value = "Parete archiviata")
                               trovata = riga IsNot Nothing
                               ap.ChkSel.Checked = True
                               ap.btnApri.PerformClick()
                               Return True
                           End Function)
            frm.ArchivioStruttureToolStripMenuItem.PerformClick()
        End Using
        Assert.True(trovata)
        ' The first and the third wall of the project are compared: the one saved and the one
        ' reopened from the archive.
        Assert.Equal(3, modPan.Prog.Pareti.Count)
        Dim a = modPan.Prog.Pareti(0), b = modPan.Prog.Pareti(2)
        ' Layers are compared pairwise, in order, as (description, thickness, λ, ρ) tuples.
        Assert.Equal(a.materiali.Select(Function(m) (m.Descr, m.Spess, m.Lambda, m.Rho)), b.materiali.Select(Function(m) (m.Descr, m.Spess, m.Lambda, m.Rho)))
        Assert.Equal(a.U, b.U, 6)
        Assert.Equal((True, 18.0, 2.5), (b.BIso, b.CondSup.Tint, b.CondEsterne.Vvent))
        ' Closing the main form can raise questions. Messaggi answers them with No or OK, so the
        ' form closes without blocking.
        Using t = Rispondi(AddressOf Messaggi)
            frm.Close()
        End Using
    End Sub

    ''' <summary>Clic sulla cella come lo tratta la griglia: pulsante premuto, clic, pulsante rilasciato.</summary>
    Private Shared Sub Clic(grd As DataGridView, col As Integer, riga As Integer)
        ' The click lands in the middle of the cell. For example, a rectangle with X = 100 and
        ' Width = 21 gives x = 100 + 21 \ 2 = 110. The cell must be on screen, or the rectangle is
        ' empty.
        Dim r = grd.GetCellDisplayRectangle(col, riga, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each m In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            ' These On* methods are protected, so they are reached through reflection. Calling
            ' them in this order makes the grid handle the event as it would a real mouse click on
            ' the cell.
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grd, {e})
        Next
    End Sub

    ''' <summary>Una sola spunta nell'archivio strutture (UNI/TR 11552) abilita Apri e apre quella struttura nel progetto.</summary>
    <Fact>
    Public Sub UnaSpuntaApreLaStruttura()
        Ambiente.Prepara()
        Dim frm = Global.Pan.My.MyProject.Forms.FrmMainPan
        Dim descr As String = Nothing, abilitati As Boolean
        Using t = Rispondi(AddressOf Messaggi,
                           Function(f)
                               If f.GetType IsNot GetType(FrmApriPar) Then Return False
                               Dim ap = DirectCast(f, FrmApriPar)
                               ' Switches the form to the archive behind rbtDBtr before clicking,
                               ' so row 1 comes from that archive.
                               ap.rbtDBtr.Checked = True
                               ' Clicks the check-box column of the second row (index 1).
                               Clic(ap.grdPar, ap.grdPar.Columns("colChk").Index, 1)
                               descr = ap.grdPar.Rows(1).Cells(0).Value
                               abilitati = ap.btnApri.Enabled AndAlso ap.btnElim.Enabled
                               ' If the buttons stay disabled, the form is closed rather than left
                               ' open, so the modal call returns and the assertion reports the
                               ' failure.
                               If abilitati Then ap.btnApri.PerformClick() Else ap.Close()
                               Return True
                           End Function)
            frm.Show()
            frm.ArchivioStruttureToolStripMenuItem.PerformClick()
        End Using
        Assert.True(abilitati)
        ' The project starts with no walls after Prepara, so exactly the opened structure must be
        ' in it.
        Assert.Equal({descr}, modPan.Prog.Pareti.Select(Function(p) p.Descr))
        Using t = Rispondi(AddressOf Messaggi)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SalvaArchRispettaLeRisposte()
        Ambiente.Prepara()
        Dim nomi = {"S1", "S2", "S3", "S4"}
        Dim C As ZenvozoIO.Salva = ZenvozoIO.Salva.Si
        ' Each name is archived with 0.1 m of insulation and also put in the project with 0.2 m.
        ' Saving the project therefore meets a conflict for every wall.
        For Each n In nomi
            Parete(n, 0.1).Salva(ZenvozoIO.connUte, C)
            modPan.Prog.Pareti.Add(Parete(n, 0.2))
        Next
        ' The questions are answered in order: yes, no, then yes to all.
        Dim risposte As New Queue(Of String)({"btnSi", "btnNo", "btnSiTutti"})
        Dim domande As Integer
        Dim regola = Function(f As Form)
                         If f.GetType IsNot GetType(FrmSalvaProgToArch) Then Return False
                         domande += 1
                         ' Dequeue throws on an empty queue, so any question beyond those planned
                         ' fails the test.
                         Return Premi(f, risposte.Dequeue)
                     End Function
        Using t = Rispondi(AddressOf Messaggi, regola)
            modIO.SalvaArch()
        End Using
        ' Only three questions for four walls, because after "yes to all" S4 is written without
        ' asking. S1 is overwritten (0.2), S2 is kept (0.1), and S3 and S4 are overwritten (0.2).
        Assert.Equal(3, domande)
        Assert.Equal({0.2, 0.1, 0.2, 0.2}, nomi.Select(AddressOf SpessArchivio))
        For Each p In modPan.Prog.Pareti
            ' Index 1 is the insulation layer added by Parete. The change creates a new conflict
            ' on every wall.
            p.materiali(1).Spess = 0.3
        Next
        ' On the second run, the single question is answered "no to all".
        risposte.Enqueue("btnNoTutti")
        Using t = Rispondi(AddressOf Messaggi, regola)
            modIO.SalvaArch()
        End Using
        Assert.Equal(4, domande)
        ' No wall is overwritten, so the archive still holds the thicknesses left by the first
        ' run.
        Assert.Equal({0.2, 0.1, 0.2, 0.2}, nomi.Select(AddressOf SpessArchivio))
    End Sub

    <Fact>
    Public Sub ImportaDatabaseAzienda()
        Ambiente.Prepara()
        Dim file = IO.Path.Combine(ZenvozoIO.percorsoDb, "azienda.mdb")
        Using cnn As New SQLiteConnection("Data Source=" & file)
            cnn.Open()
            ' The source file holds two materials and one colour, all for the same company,
            ' written in mixed case.
            Using cmd As New SQLiteCommand("CREATE TABLE materiali (ID INTEGER, nr INTEGER, azienda TEXT, cat TEXT, descr TEXT, spess REAL, rho REAL, lambda REAL, c REAL, mu REAL);" &
                "INSERT INTO materiali VALUES (1,0,'Ditta Prova','ISO','Pannello prova',0.1,30,0.031,1450,60),(2,0,'Ditta Prova','ISO','Lastra prova',0.05,35,0.033,1450,60);" &
                "CREATE TABLE colori (ID INTEGER, azienda TEXT, codice TEXT, nome TEXT, R REAL, G REAL, B REAL, alpha REAL, alpha1 REAL, alpha2 REAL);" &
                "INSERT INTO colori VALUES (1,'Ditta Prova','C01','Rosso prova',200,30,30,0.7,0,0);", cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim info As Boolean
        ' The rules type the file path into the file dialog and close the info window with BtnOk,
        ' recording that it appeared.
        Using t = Rispondi(AddressOf Messaggi, ScegliFile(file), Function(g)
                                                                       info = info OrElse g.GetType.Name = "FrmInfoImportDB"
                                                                       Return g.GetType.Name = "FrmInfoImportDB" AndAlso Premi(g, "BtnOk")
                                                                   End Function), f As New FrmImportaDB
            f.Show()
            Premi(f, "btnDB")
            Dim cbo = DirectCast(Tutti(f).First(Function(c) c.Name = "cboImporta"), ComboBox)
            ' Two import entries are expected. Each one is selected in turn and imported.
            Assert.Equal(2, cbo.Items.Count)
            For i = 0 To 1
                cbo.SelectedIndex = i
                Premi(f, "btnImporta")
            Next
            Premi(f, "BtnInfo")
        End Using
        Assert.True(info)
        ' Both materials are stored with the company name in upper case. The colour lands in the
        ' RGBalpha table with an upper-case name too.
        Using cmd As New SQLiteCommand("SELECT COUNT(*) FROM materiali WHERE azienda='DITTA PROVA'", ZenvozoIO.connUte)
            Assert.Equal(2L, cmd.ExecuteScalar)
            cmd.CommandText = "SELECT nome FROM RGBalpha WHERE azienda='DITTA PROVA'"
            Assert.Equal("ROSSO PROVA", cmd.ExecuteScalar)
        End Using
    End Sub

    <Fact>
    Public Sub FileIrisAggiungeIPonti()
        Ambiente.Prepara()
        Dim file = IO.Path.Combine(ZenvozoIO.percorsoDb, "ponti.iris")
        Using cnn As New SQLiteConnection("Data Source=" & file)
            cnn.Open()
            ' A SQLite file with a ponti table of two thermal bridges, imported through
            ' FrmImporta.
            Using cmd As New SQLiteCommand("CREATE TABLE ponti (ID INTEGER, descr TEXT, tipo TEXT, psi REAL, lungh0 REAL);" &
                                           "INSERT INTO ponti VALUES (1,'Angolo','C',0.08,3),(2,'Serramento','W',0.1,4.5);", cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim par = Parete("Parete con ponti", 0.1)
        Using t = Rispondi(AddressOf Messaggi, ScegliFile(file),
                           Function(g)
                               If g.GetType IsNot GetType(FrmImporta) Then Return False
                               Return Premi(g, "btnImporta")
                           End Function),
              f As New FrmUm With {.parete = par}
            f.Show()
            f.BtnImportPon.PerformClick()
        End Using
        ' The bridges are added to the wall in file order, and the ψ of the second one is kept.
        Assert.Equal({"Angolo", "Serramento"}, par.Ponti.Select(Function(p) p.Descr))
        Assert.Equal(0.1, par.Ponti(1).Psi, 6)
    End Sub

    <Fact>
    Public Sub IgrotermiaSalvataConIlMateriale()
        Ambiente.Prepara()
        Using t = Rispondi(AddressOf Messaggi, Function(g)
                                                   If g.GetType IsNot GetType(FrmCarDinaMat) Then Return False
                                                   Dim cd = DirectCast(g, FrmCarDinaMat)
                                                   ' Calculated data is chosen with list entry 15 and λ
                                                   ' typed with a decimal comma.
                                                   cd.RbtDatiCalc.Checked = True : cd.cboMat.SelectedIndex = 15 : cd.txtLambdaD.Text = "0,5"
                                                   cd.btnIns.PerformClick()
                                                   Return True
                                               End Function), f As New FrmArchMat
            f.Show()
            Dim uc = f.UcArchMat1
            Premi(uc, "btnNuovo")
            uc.Controls("txtDescr").Text = "Laterizio igrometrico"
            Dim cat = DirectCast(uc.Controls("cboCat"), ComboBox)
            ' FindString returns the first entry beginning with "MUR", without regard to case.
            cat.SelectedIndex = cat.FindString("MUR")
            f.BtnIgro.PerformClick()
            Premi(uc, "btnSalva")
            Assert.Equal(("Laterizio igrometrico", "MUR"), (uc.materiale.Descr, uc.materiale.cat))
            ' These are the hygrothermal values that the dialog set and that survive btnSalva.
            Assert.Equal({1.0, 16, 0.5, 0.02}, {uc.materiale.CarDina.Bdina, uc.materiale.CarDina.Tipo, uc.materiale.CarDina.LambdaD, uc.materiale.CarDina.W50})
        End Using
    End Sub

    ''' <summary>
    ''' Dati LCA: quelli dell'archivio principale si leggono col materiale (EPS, GWP 66); un materiale
    ''' dell'archivio principale salvato da FrmMatSost entra nell'archivio utente come nuovo, lasciando
    ''' com'è il materiale utente con lo stesso ID, e riaperto ha i dati LCA salvati.
    ''' </summary>
    <Fact>
    Public Sub DatiLcaSalvatiConIlMateriale()
        Ambiente.Prepara()
        ' Opens the archive form, picks the main or the user archive, and selects the row whose
        ' bound ID matches. Clone keeps the material usable after the form is disposed at the end
        ' of Using.
        Dim apri = Function(princ As Boolean, ID As Integer) As ClsMateriale
                       Using f As New FrmArchMat
                           f.Show()
                           DirectCast(Tutti(f.UcArchMat1).First(Function(c) c.Name = If(princ, "rbtPrinc", "rbtUte")), RadioButton).Checked = True
                           Dim grd = DirectCast(Tutti(f.UcArchMat1).First(Function(c) c.Name = "grdMat"), DataGridView)
                           grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(DirectCast(r.DataBoundItem, DataRowView)("ID")) = ID).Cells("descr")
                           Return f.UcArchMat1.materiale.Clone
                       End Using
                   End Function
        ' The main-archive material with ID 50 carries its LCA value 66 when read.
        Assert.Equal(66, apri(True, 50).DatiSost.Valori(0, 0))
        Dim mat = apri(True, 2)
        ' Changes three LCA fields on a main-archive material before saving it from FrmMatSost.
        mat.DatiSost.Valori(0, 0) = 12.5 : mat.DatiSost.TipoUnitDich = 3 : mat.DatiSost.Bmoduli(4) = 1
        Using t = Rispondi(AddressOf Messaggi), f As New FrmMatSost With {.mat = mat}
            f.Show()
            Premi(f, "BtnSalva")
        End Using
        ' The user material with ID 2 keeps its own description, so the save created a new
        ' material instead of overwriting it.
        Using cmd As New SQLiteCommand("SELECT descr FROM materiali WHERE ID=2 AND nr=0", ZenvozoIO.connUte)
            Assert.Equal("Pannello in argilla con PCM (fusione 25 °C)", cmd.ExecuteScalar)
        End Using
        ' Reopens from the user archive using mat.ID as it stands after the save.
        Dim letto = apri(False, mat.ID)
        Assert.Equal(mat.Descr, letto.Descr)
        Assert.Equal({12.5, 3, 1}, {letto.DatiSost.Valori(0, 0), letto.DatiSost.TipoUnitDich, letto.DatiSost.Bmoduli(4)})
    End Sub

    <Fact>
    Public Sub CurvaPcmImportataESalvata()
        Ambiente.Prepara()
        Dim file = IO.Path.Combine(ZenvozoIO.percorsoDb, "curva.csv")
        ' Semicolon-separated with decimal commas. Two rows share T = 25, which makes the import
        ' ask which one to keep.
        IO.File.WriteAllText(file, "T;Cp;CpDec" & vbLf & "20;1,0;1,0" & vbLf & "25;8,0;6,0" & vbLf & "25;9,0;7,0" & vbLf & "30;1,0;1,0" & vbLf)
        Dim doppia As Boolean ' frmTdoppia mostra come secondo punto la riga 25;8;6 (l'ordinamento mette la ripetuta prima)
        Using t = Rispondi(AddressOf Messaggi, ScegliFile(file),
                           Function(g)
                               doppia = doppia OrElse g.GetType Is GetType(frmTdoppia)
                               Return g.GetType Is GetType(frmTdoppia) AndAlso Premi(g, "Tieni il secondo")
                           End Function,
                           Function(g)
                               If g.GetType IsNot GetType(FrmCp) Then Return False
                               Dim cp = DirectCast(g, FrmCp)
                               ' Senza gestore di finestre Xvfb non attiva la finestra: l'evento Activated si dà qui.
                               If cp.cboPcm.SelectedIndex < 0 Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cp, {EventArgs.Empty})
                               ' Import, save, then OK, in this order, so the curve reaches the
                               ' archive before the form closes.
                               cp.btnImporta.PerformClick()
                               cp.btnSalva.PerformClick()
                               cp.btnOk.PerformClick()
                               Return True
                           End Function), f As New FrmArchMat
            f.Show()
            Dim grd = DirectCast(Tutti(f.UcArchMat1).First(Function(c) c.Name = "grdMat"), DataGridView)
            ' Selects the first material with category PCM, whose curve btnCp opens.
            grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("cat").Value = "PCM").Cells("descr")
            f.btnCp.PerformClick()
        End Using
        Assert.True(doppia)
        Using cmd As New SQLiteCommand("SELECT group_concat(T || ':' || Cp || ':' || CpDec, ' ') FROM (SELECT * FROM cp WHERE IDcurva=2 ORDER BY T)", ZenvozoIO.connUte)
            ' SQLite prints the REAL values as "20.0". The duplicate 25;9;7 has been dropped and
            ' the kept row is 25;8;6.
            Assert.Equal("20.0:1.0:1.0 25.0:8.0:6.0 30.0:1.0:1.0", cmd.ExecuteScalar)
        End Using
    End Sub
End Class
