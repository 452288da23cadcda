Imports Pan

''' <summary>L'albero del progetto apre le pagine, che lavorano sul progetto corrente (Milano, clima orario).</summary>
Public Class AlberoTests
    Implements IDisposable
    Private ReadOnly frm As FrmMainPan
    Private ReadOnly messaggi As Timer

    Public Sub New()
        Ambiente.Prepara()
        modPan.Prog.Clima.ID = 10
        messaggi = ChiudiMessaggi()
        frm = Global.Pan.My.MyProject.Forms.FrmMainPan
        frm.Show()
        ' Il caricamento apre come progetto la riga di comando del processo di prova, poi la pagina
        ' dei dati di progetto.
        Attendi(5000, Function() frm.MdiChildren.Any(Function(f) f.Visible))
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
