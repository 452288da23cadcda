' File di progetto (.pan) salvato e riaperto con il codice del programma; relazione in PDF e RTF.
Imports System.IO
Imports System.Reflection
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.IO
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports Pan

Public Class ProgettoFileTests
    ''' <summary>Attende un'operazione asincrona del programma lasciando girare i messaggi della finestra.</summary>
    Private Shared Sub Attendi(t As Task)
        Do Until t.IsCompleted
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
        t.GetAwaiter.GetResult()
    End Sub

    ''' <summary>
    ''' Progetto con due strutture dell'archivio UNI/TR 11552: clima orario di Palermo (UNI 10349:2016)
    ''' o, con bUte, clima mensile della località utente 1 dell'archivio.
    ''' </summary>
    Private Shared Function ProgettoProva(Optional bUte As Boolean = False) As ClsProgPan
        Ambiente.Prepara()
        Dim pr = modPan.Prog
        pr.Descr = "Casa di prova" : pr.Anagr.committente = "Mario Rossi"
        If bUte Then pr.Clima = New ClsClima
        pr.Clima.IndNorma = If(bUte, -1, 1) : pr.Clima.ID = If(bUte, 1, 3)
        For Each id In {1, 2}
            Dim par As New ClsParetePan With {.bRel = True}
            par.Apri(ZenvozoIO.conn, "pareti11552", "paretiMat", 0, id, "")
            pr.Pareti.Add(par)
        Next
        Dim h = Global.Pan.My.MyProject.Forms.FrmMainPan.Handle
        Return pr
    End Function

    Private Shared Function FilePan() As String
        Return Path.Combine(Path.GetTempPath(), "prova-" & Guid.NewGuid.ToString("N") & ".pan")
    End Function

    <Fact>
    Public Sub SalvaERiapreIlProgetto()
        Dim pr = ProgettoProva(True)
        pr.Pareti(1).Ponti.Add(New ClsGiunto With {.Psi = 0.15, .Lungh0 = 3})
        pr.Pareti(1).Sostenib.GWP = 1 : pr.Pareti(1).Sostenib.Ti = 18
        pr.Pareti(1).Sostenib.IndCombust = 0 : pr.Pareti(1).CondEsterne.BclimaAnno = 1
        Dim f = FilePan()
        Using t = ChiudiMessaggi()
            modIO.sFile = f
            Attendi(modIO.SalvaProgPan())
            Attendi(modIO.ApriProgPan())
        End Using
        Dim pr2 = modPan.Prog
        Assert.NotSame(pr, pr2)
        Assert.Equal("Casa di prova", pr2.Descr)
        Assert.Equal("Mario Rossi", pr2.Anagr.committente)
        Assert.Equal(pr.Clima.Comune, pr2.Clima.Comune)
        Assert.Equal(pr.Clima.Te(1), pr2.Clima.Te(1), 6)
        Assert.Equal(-1, pr2.Clima.IndNorma)
        Assert.Equal(0.15, pr2.Pareti(1).Ponti.Single.Psi, 6)
        Assert.Equal(18, pr2.Pareti(1).Sostenib.Ti, 6)
        ' Fuel and hourly year come back with their effects: CO2 factor and 8760 steps.
        Assert.Equal(8760, pr2.Pareti(1).CondEsterne.NrStep)
        With pr2.Pareti(1).Sostenib
            .GiorniRisc = 180 : .U = 0.5 : .DeltaR = 1
            Assert.True(.RispEnergia > 0)
            Assert.Equal(199.8 * .RispEnergia / 1000, .RispCO2, 6)
        End With
        Assert.Equal(pr.CondInt.IndClass, pr2.CondInt.IndClass)
        Assert.Equal(pr.Pareti.Select(Function(p) p.Descr), pr2.Pareti.Select(Function(p) p.Descr))
        For i = 0 To 1
            Assert.Equal(pr.Pareti(i).materiali.Select(Function(m) m.Descr), pr2.Pareti(i).materiali.Select(Function(m) m.Descr))
            Assert.Equal(pr.Pareti(i).U, pr2.Pareti(i).U, 6)
        Next
    End Sub

    ''' <summary>
    ''' Apre la scelta delle sezioni con avvia, spunta "Tutti" e crea la relazione; nell'anteprima legge il
    ''' numero di pagine e la pagina dopo "pagina successiva", poi la chiude e ne restituisce il documento.
    ''' </summary>
    Private Shared Function Relazione(avvia As Action) As (doc As Document, pagTot As String, pag2 As String)
        Dim r As (doc As Document, pagTot As String, pag2 As String)
        Using t As New Timer With {.Interval = 200}, m = ChiudiMessaggi()
            Dim bSel As Boolean = False
            AddHandler t.Tick, Sub()
                                   Dim fRel = Application.OpenForms.OfType(Of FrmRtfRep).FirstOrDefault(Function(x) x.Visible)
                                   If fRel IsNot Nothing AndAlso r.doc Is Nothing Then
                                       r.doc = fRel.doc
                                       r.pagTot = fRel.Controls.Find("lblPagTot", True).Single.Text
                                       CType(fRel.Controls.Find("btnNext", True).Single, Button).PerformClick()
                                       r.pag2 = fRel.txtPag.Text
                                       fRel.Close()
                                   End If
                                   Dim fSel = Application.OpenForms.OfType(Of FrmSelRel).FirstOrDefault(Function(x) x.Visible)
                                   If fSel IsNot Nothing AndAlso Not bSel Then
                                       bSel = True
                                       fSel.ChkSelAll.Checked = True
                                       fSel.BeginInvoke(Sub() fSel.btnRel.PerformClick())
                                   End If
                               End Sub
            t.Start()
            avvia()
        End Using
        Return r
    End Function

    ''' <summary>Testo del PDF esportato come fa il pulsante "Esporta PDF" dell'anteprima.</summary>
    Private Shared Function TestoPdf(doc As Document) As String
        Dim ms As New MemoryStream
        Dim w As New DdlWriter(ms) : w.WriteDocument(doc) : ms.Position = 0
        Dim r As New PdfDocumentRenderer With {.Document = New DdlReader(ms).ReadDocument()}
        r.RenderDocument()
        Dim f = Path.Combine(Path.GetTempPath(), "pan-rel-" & Guid.NewGuid.ToString("N") & ".pdf")
        r.PdfDocument.Save(f)
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"""{f}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd
        End Using
    End Function

    ''' <summary>Ogni sezione di FrmSelRel ha un solo metodo Scrivi(Section) sul progetto o sulla struttura.</summary>
    <Fact>
    Public Sub RelazioneDiProgettoConTutteLeSezioni()
        Dim pr = ProgettoProva()
        Using f As New FrmSelRel
            For Each k In f.pnlBSelRel.Controls.OfType(Of CheckBox).Select(Function(c) "Scrivi" & c.Name.Replace("chk", ""))
                Assert.Equal(1, {GetType(ClsProgPan), GetType(ClsParetePan)}.Sum(Function(tp) tp.GetMethods.Count(Function(mi) mi.Name = k AndAlso
                    mi.GetParameters.Select(Function(pa) pa.ParameterType).SequenceEqual({GetType(Section)}))))
            Next
        End Using
        ' La scelta delle sezioni resta quella di una relazione di struttura già fatta (FrmSelRel.parete).
        Global.Pan.My.MyProject.Forms.FrmSelRel.parete = pr.Pareti(0)
        Dim fr As New FrmRel
        Dim r = Relazione(Sub() GetType(FrmRel).GetMethod("BtnRel_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fr, {Nothing, EventArgs.Empty}))
        Assert.True(CInt(r.pagTot.TrimStart("/"c)) > 5)
        Assert.Equal("2", r.pag2)
        Dim s = TestoPdf(r.doc)
        For Each atteso In {"RELAZIONE DI PROGETTO", "DATI CLIMATICI ESTERNI", "Palermo", "ELENCO STRUTTURE"}
            Assert.Contains(atteso, s)
        Next
        For Each p In pr.Pareti
            Assert.Contains(p.Descr, s.Replace(vbLf, " "))
            Assert.Contains(p.U.ToString("0.000"), s)
        Next
    End Sub

    ''' <summary>
    ''' Relazione della sola struttura esportata in RTF come fa il pulsante "Esporta RTF"; la finitura
    ''' grigia di una struttura nuova (128,128,128) entra nella sezione dello sfasamento.
    ''' </summary>
    <Fact>
    Public Sub RelazioneDiStrutturaInRtf()
        Dim pr = ProgettoProva()
        pr.Pareti(1).SupEst.Colore = New ClsParetePan().SupEst.Colore
        Dim r = Relazione(Sub()
                              Using fs As New FrmSelRel With {.parete = pr.Pareti(1)}
                                  fs.ShowDialog()
                              End Using
                          End Sub)
        Dim f = Path.Combine(Path.GetTempPath(), "pan-rel-" & Guid.NewGuid.ToString("N") & ".rtf")
        Call New RtfDocumentRenderer().Render(r.doc, f, "")
        Dim rtf = File.ReadAllText(f)
        Assert.StartsWith("{\rtf1", rtf)
        For Each atteso In {"ANALISI SINGOLA STRUTTURA", pr.Pareti(1).Descr, pr.Pareti(1).U.ToString("0.000"), "Sfasamento e attenuazione", "RGB 128,128,128"}
            Assert.Contains(atteso, rtf)
        Next
        Assert.DoesNotContain(pr.Pareti(0).Descr, rtf)
    End Sub

    ''' <summary>Un file .pan dato sulla riga di comando (tra virgolette) si apre all'avvio e popola l'albero.</summary>
    <Fact>
    Public Sub ProgettoDallaRigaDiComando()
        Dim pr = ProgettoProva()
        Dim f = FilePan()
        Dim frm = Global.Pan.My.MyProject.Forms.FrmMainPan
        Using t = ChiudiMessaggi()
            modIO.sFile = f
            Attendi(modIO.SalvaProgPan())
            modIO.sFile = (Chr(34) & f & Chr(34)).Replace(Chr(34), "")
            Attendi(modIO.ApriProgPan())
        End Using
        GetType(FrmMainPan).GetMethod("CaricaProg", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        Assert.Equal(pr.Pareti.Select(Function(p) p.Descr), frm.TrvProg.Nodes(0).Nodes("ndPareti").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("PAN 8 - " & f, frm.Text)
    End Sub
End Class
