Imports Pan

''' <summary>Prove dietro la licenza: i passi dell'avvio sugli archivi costruiti, poi la finestra principale.</summary>
Friend Module Ambiente
    ''' <summary>Archivi dell'installazione accanto alle prove, cartella utente nuova, progetto vuoto.</summary>
    Sub Prepara()
        ' Ogni prova parte da una finestra principale nuova (chiude quella lasciata da un'altra prova).
        Global.Pan.My.MyProject.Forms.FrmMainPan = Nothing
        ZenvozoIO.percorsoAppl = AppContext.BaseDirectory.TrimEnd("/"c, "\"c)
        it.zenvozo.base.My.Settings.BShow = False
        it.zenvozo.base.My.Settings.IndirizzoAggiorn = IO.Path.Combine(IO.Path.GetTempPath(), "nessun-aggiornamento.txt")
        modAvvio.PreparaAvvio(IO.Path.Combine(IO.Path.GetTempPath(), "panTest" & Guid.NewGuid.ToString("N")))
    End Sub

    ''' <summary>Lascia lavorare la coda dei messaggi per ms millisecondi (timer delle maschere), o finché finoA è vera.</summary>
    Sub Attendi(ms As Integer, Optional finoA As Func(Of Boolean) = Nothing)
        Dim fine = Now.AddMilliseconds(ms)
        While Now < fine AndAlso Not (finoA IsNot Nothing AndAlso finoA())
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Chiude le finestre di messaggio che la prova non attende (il caricamento della finestra
    ''' principale apre come progetto la riga di comando del processo di prova).
    ''' </summary>
    Function ChiudiMessaggi() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module

Public Class AvvioTests
    <Fact>
    Public Sub AvvioApreArchiviLegendaEProgetto()
        Ambiente.Prepara()
        Assert.Equal(ConnectionState.Open, ZenvozoIO.conn.State)
        Assert.Equal(ConnectionState.Open, ZenvozoIO.connUte.State)
        Assert.True(IO.File.Exists(ZenvozoIO.percorsoDb & "/zenvozoU.db"))
        Assert.True(ZenvozoIO.dsZenvozo.Tables("legenda").Rows.Count > 20)
        Assert.IsType(Of ClsClimaOra)(modPan.Prog.Clima)

        Using t = ChiudiMessaggi()
            Dim frm = Global.Pan.My.MyProject.Forms.FrmMainPan
            frm.Show()
            Application.DoEvents()
            Dim ndProg = frm.TrvProg.Nodes("ndProg")
            Assert.Equal({"ndClimaEst", "ndClimaInt", "ndEdificio", "ndPareti", "ndRelProg"}, ndProg.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
            ' L'indirizzo degli aggiornamenti non risponde: nessun collegamento.
            Assert.False(frm.lnkAggiorn.Visible)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AggiornamentoMostraIlCollegamento()
        Ambiente.Prepara()
        Dim f = IO.Path.GetTempFileName()
        IO.File.WriteAllText(f, "99.0.0" & vbLf & "https://localhost/setupPan.zip")
        it.zenvozo.base.My.Settings.IndirizzoAggiorn = New Uri(f).AbsoluteUri
        Using t = ChiudiMessaggi()
            Dim frm = Global.Pan.My.MyProject.Forms.FrmMainPan
            frm.Show()
            Attendi(3000, Function() frm.lnkAggiorn.Visible)
            Assert.Equal("È disponibile la versione 99.0.0. Scaricala ora.", frm.lnkAggiorn.Text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LicenzaRifiutaLAvvio()
        Ambiente.Prepara()
        Assert.False(ZenvozoAttiv.VerifAttiv(False))
        Dim avviato As Boolean = False
        Using t = ChiudiMessaggi()
            ZenvozoAttiv.AvviaSoftware(ZenvozoAttiv.VerifAttiv(False), Sub() avviato = True)
        End Using
        Assert.False(avviato)
    End Sub
End Class
