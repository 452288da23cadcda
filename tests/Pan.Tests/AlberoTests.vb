Imports Pan

''' <summary>L'albero del progetto apre le pagine, che lavorano sul progetto corrente (Milano, clima orario).</summary>
Public Class AlberoTests
    Implements IDisposable
    Private ReadOnly frm As FrmMainPan
    Private ReadOnly messaggi As Timer

    Public Sub New()
        Ambiente.Prepara()
        messaggi = ChiudiMessaggi()
        frm = Global.Pan.My.MyProject.Forms.FrmMainPan
        frm.Show()
        ' Il caricamento apre come progetto la riga di comando del processo di prova, poi la pagina
        ' dei dati di progetto.
        Attendi(5000, Function() frm.MdiChildren.Any(Function(f) f.Visible))
        modPan.Prog.Clima.ID = 10
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        messaggi.Dispose()
    End Sub

    Private Shared Function Materiale(ID As Integer, spess As Double) As ClsMateriale
        Dim mat As New ClsMateriale
        Using cmd As New OleDb.OleDbCommand("SELECT * FROM materiali WHERE ID=? AND nr=0", ZenvozoIO.conn)
            cmd.Parameters.AddWithValue("@ID", ID)
            Using DR = cmd.ExecuteReader
                DR.Read()
                mat.Apri(DR)
            End Using
        End Using
        mat.Spess = spess
        Return mat
    End Function

    Private Function Seleziona(nd As TreeNode) As Form
        frm.TrvProg.SelectedNode = nd
        Application.DoEvents()
        Return frm.MdiChildren.Single(Function(f) f.Visible)
    End Function

    ''' <summary>Nuova struttura dall'elenco, tre strati inseriti nella pagina della struttura.</summary>
    Private Function CostruisciParete() As TreeNode
        Dim ndPareti = frm.TrvProg.Nodes(0).Nodes("ndPareti")
        Seleziona(ndPareti)
        Global.Pan.My.MyProject.Forms.FrmPareti.Aggiungi(New ClsParetePan(modPan.Prog.Clima) With {.Descr = "Parete di prova"})
        Dim pag = DirectCast(Seleziona(ndPareti.Nodes(0)), FrmPareti)
        ' Dall'esterno: EPS 10 cm, mattone pieno 12 cm, intonaco di calce e cemento 1,5 cm.
        For Each m In {Materiale(50, 0.1), Materiale(10, 0.12), Materiale(2, 0.015)}
            pag.InserisciStrato(m)
        Next
        Return ndPareti.Nodes(0)
    End Function

    <Fact>
    Public Sub StrutturaATreStratiNellEditor()
        Dim nd = CostruisciParete()
        ' 1/U = 0,04 + 0,10/0,035 + 0,12/0,72 + 0,015/0,9 + 0,13 = 3,2105 m²K/W
        Assert.Equal(0.3115, modPan.Prog.Pareti(0).U, 4)
        Assert.Equal({"Trasmittanze", "Rischio muffa", "Condensa interstiziale", "Condensa interstiziale oraria",
                      "Sfasamento e attenuazione", "Tempo di asciugatura", "Relazione"}, nd.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    ''' <summary>La pagina del rischio muffa dà la verifica della condensa superficiale della relazione (BcondSup), sopra e sotto Rmin.</summary>
    <Fact>
    Public Sub RischioMuffaVerificaComeLaRelazione()
        Dim nd = CostruisciParete()
        Dim par = modPan.Prog.Pareti(0)
        Dim verifiche As New List(Of String)
        For Each togli In {0, 2}
            par.materiali.RemoveRange(0, togli) ' poi il solo intonaco: R 0,19 m²K/W
            par.CalcU()
            Seleziona(nd)
            Dim muffa = DirectCast(Seleziona(nd.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Rischio muffa")), FrmFattTemp)
            Assert.Equal(SetComparisonResult(If(par.BcondSup, 0, 1)).Item1.ToString, muffa.lblConfr1Rmin100.Text)
            verifiche.Add(muffa.lblConfr1Rmin100.Text)
        Next
        Assert.Equal({SetComparisonResult(1).Item1.ToString, SetComparisonResult(0).Item1.ToString}, verifiche)
    End Sub

    ''' <summary>
    ''' Nell'editor lasciare le caselle senza cambiarle non riscrive le Rs arrotondate a due decimali;
    ''' dopo la modifica di uno spessore lo strato aggiunto va dopo quello modificato.
    ''' </summary>
    <Fact>
    Public Sub EditorCambiaSoloCioCheLUtenteCambia()
        Dim nd = CostruisciParete()
        Dim par = modPan.Prog.Pareti(0)
        par.Rsi = 0.13778
        Seleziona(frm.TrvProg.Nodes(0))
        Dim pag = Seleziona(nd)
        Dim u = par.U
        For Each t In Tutti(pag).OfType(Of TextBox)
            GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {EventArgs.Empty})
        Next
        Assert.Equal(0.13778, par.Rsi)
        Assert.Equal(u, par.U)
        Dim grd = Tutti(pag).OfType(Of DataGridView).Single(Function(g) g.Visible)
        grd.CurrentCell = grd.Rows(1).Cells(2)
        grd.BeginEdit(True)
        grd.EditingControl.Text = "15"
        grd.EndEdit()
        Application.DoEvents()
        Assert.Equal(0.15, par.materiali(1).Spess, 6)
        Dim m = Materiale(2, 0.01)
        DirectCast(pag, FrmPareti).InserisciStrato(m)
        Assert.Same(m, par.materiali(2))
    End Sub

    <Fact>
    Public Sub ClimaMensileRaggiungeStruttureENodi()
        Dim nd = CostruisciParete()
        modPan.Prog.ApriClima(False)
        Assert.IsNotType(Of ClsGlaserOra)(modPan.Prog.Pareti(0).Vap)
        Assert.DoesNotContain("Condensa interstiziale oraria", nd.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub PagineDiAnalisiMostranoIRisultati()
        Dim nd = CostruisciParete()
        Dim pagina = Function(testo As String) Seleziona(nd.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = testo))
        Dim muffa = DirectCast(pagina("Rischio muffa"), FrmFattTemp)
        Assert.Equal("Gennaio", muffa.lblMese80.Text)
        Assert.Equal(SetComparisonResult(1).Item1.ToString, muffa.lblConfrRmin80.Text)
        Dim press = DirectCast(pagina("Condensa interstiziale"), FrmPress)
        Assert.True(CDbl(press.grdPress.Rows(6).Cells(0).Value) > 0)
        press.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of Button)).Single.PerformClick()
        Application.DoEvents()
        Dim cond = frm.MdiChildren.OfType(Of FrmCond).Single
        Assert.Equal(SetComparisonResult(1).Item1.ToString, cond.lblConfrMaLim.Text)
        Dim ora = DirectCast(pagina("Condensa interstiziale oraria"), FrmVapOra)
        Assert.True(ora.chrVapOra.Series.Any(Function(s) s.Points.Count > 0))
        Dim asciug = DirectCast(pagina("Tempo di asciugatura"), FrmAsciug)
        Assert.StartsWith("Tempo di asciugatura", asciug.lblTempo.Text)
        Dim sfas = DirectCast(pagina("Sfasamento e attenuazione"), FrmTempEst)
        Assert.Contains($"fa = {modPan.Prog.Pareti(0).ParInerz.FaEst:0.00}", sfas.lblRis.Text)
        ' Il giorno di progetto (25 ore), poi con "Periodo dal" i giorni dal 15 al 21 luglio più quello dopo.
        Dim punti = Function() Tutti(sfas).OfType(Of DataVisualization.Charting.Chart).Single.Series(0).Points.Count
        Assert.Equal(25, punti())
        GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Tutti(sfas).OfType(Of CheckBox).Single(Function(c) c.Text = "Periodo dal"), {EventArgs.Empty})
        Assert.Equal(1, modPan.Prog.Pareti(0).CondEsterne.BclimaAnno)
        Assert.Equal(8 * 24, punti())
    End Sub

    <Fact>
    Public Sub ClimaDiUnComuneNellaGriglia()
        modPan.Prog.CreaClima(False)
        Dim pag = DirectCast(Seleziona(frm.TrvProg.Nodes(0).Nodes("ndClimaEst")), FrmClima)
        pag.cboProv.SelectedIndex = pag.cboProv.FindString("RM")
        pag.cboComune.SelectedIndex = pag.cboComune.FindStringExact("Roma")
        Attendi(700)
        Assert.Equal("Roma", modPan.Prog.Clima.Comune)
        Assert.Equal(modPan.Prog.Clima.Te(1), CDbl(pag.UcClima1.grdIrr.Rows(0).Cells(0).Value), 1)
        ' La provincia di riferimento scelta resta quella mostrata alla riapertura della pagina.
        pag.cboProv2.SelectedIndex = pag.cboProv2.FindString("NA")
        Seleziona(frm.TrvProg.Nodes(0).Nodes("ndClimaInt"))
        pag = DirectCast(Seleziona(frm.TrvProg.Nodes(0).Nodes("ndClimaEst")), FrmClima)
        Assert.Equal(("NA", "NA - NAPOLI"), (modPan.Prog.Clima.SiglaRif, pag.cboProv2.Text))
    End Sub

    ''' <summary>Clima utente già in archivio (Milano d'esempio): la pagina mostra la località elencata e i primi restano.</summary>
    <Fact>
    Public Sub ClimaUtenteDallArchivio()
        modPan.Prog.CreaClima(False)
        modPan.Prog.Clima.IndNorma = -1
        modPan.Prog.Clima.ID = 1
        Dim comune = modPan.Prog.Clima.Comune
        Dim pag = DirectCast(Seleziona(frm.TrvProg.Nodes(0).Nodes("ndClimaEst")), FrmClima)
        Assert.Equal((comune, ComboBoxStyle.DropDownList), (pag.cboLoc.Text, pag.cboLoc.DropDownStyle))
        ' 45° 40', 9° 30' 5": riscrivere i gradi interi lascia primi e secondi; i secondi sono interi.
        Dim metodo = Function(m As String) GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each t In {(pag.txtLatPr, "40"), (pag.txtLongPr, "30"), (pag.TxtLongSec, "5"), (pag.txtLatGr, "45"), (pag.txtLongGr, "9")}
            t.Item1.Text = t.Item2
            metodo("OnKeyUp").Invoke(t.Item1, {New KeyEventArgs(Keys.D0)})
        Next
        Dim punto As New KeyPressEventArgs("."c)
        metodo("OnKeyPress").Invoke(pag.TxtLongSec, {punto})
        Assert.Equal((comune, 40, 30, 5, ChrW(0)), (modPan.Prog.Clima.Comune, modPan.Prog.Clima.LatMin, modPan.Prog.Clima.LongMin, modPan.Prog.Clima.LongSec, punto.KeyChar))
    End Sub

    <Fact>
    Public Sub DatiEdificioLimitiPerLIntervento()
        Dim pag = DirectCast(Seleziona(frm.TrvProg.Nodes(0).Nodes("ndEdificio")), FrmDatiEdif)
        pag.RbtTipoProg4.Checked = True
        Application.DoEvents()
        ' Zona E: i limiti della riga Ulim seguono coperture, pareti e pavimenti.
        Assert.Equal({modPan.Prog.Ulim(0), modPan.Prog.Ulim(1), modPan.Prog.Ulim(-1)}, Enumerable.Range(0, 3).Select(Function(c) CDbl(pag.GrdUlim.Rows(1).Cells(c).Value)))
        Assert.NotEqual(modPan.Prog.Ulim(1), modPan.Prog.Ulim(-1))
    End Sub
End Class
