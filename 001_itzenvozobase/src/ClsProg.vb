Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Reflection
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MD = MigraDoc.DocumentObjectModel

''' <summary>Ambito dell'intervento secondo i requisiti minimi (valore = TabIndex del pulsante in Dati dell'edificio).</summary>
Public Enum TipoIntervento
    ''' <summary>Nuova costruzione, demolizione e ricostruzione, ampliamento con nuovo impianto.</summary>
    intNew = 0
    intAmpliamento = 1
    intRistr1 = 2
    intRistr2 = 3
    ''' <summary>Riqualificazione energetica: la sola che ammette l'aumento del 30 % di Ulim per l'isolamento interno o in intercapedine.</summary>
    intCondEmis = 4
    intEsistente = 5
End Enum

''' <summary>
''' Progetto: dati comuni a tutti i programmi (clima, condizioni interne, dati dell'edificio e relazione).
''' </summary>
Public Class ClsProg
    Public ApplCol As System.Drawing.Color = ZenvozoGraf.colPan
    ''' <summary>Clima esterno del progetto (mensile o orario).</summary>
    Public Clima As ClsClima
    ''' <summary>Condizioni interne del progetto (CondSup con IDpar 0).</summary>
    Public CondInt As ClsCondSup
    Public Anagr As New ClsAnagr
    Public Descr As String = ""
    Public Bdetr As Boolean
    ''' <summary>Destinazione d'uso: 0 pubblico, 1 privato.</summary>
    Public DestUsoIsPriv As Byte = 1
    ''' <summary>Periodo della richiesta del titolo abilitativo: indice in PeriodoLim.</summary>
    Public AnnoLim As Integer = 2
    ''' <summary>Trasmittanze dell'utente: coperture, pareti, pavimenti.</summary>
    Public Uute(2) As Double
    ''' <summary>Sezioni della relazione (nomi dei metodi Scrivi* senza il prefisso), nell'ordine di stampa.</summary>
    Public bSelRel As New List(Of String)
    Private mTipoInterv As TipoIntervento

    Public ReadOnly Property ClimaOra As ClsClimaOra
        Get
            Return DirectCast(Clima, ClsClimaOra)
        End Get
    End Property

    Public Overridable Property TipoInterv As TipoIntervento
        Get
            Return mTipoInterv
        End Get
        Set(value As TipoIntervento)
            mTipoInterv = value
        End Set
    End Property

    ''' <summary>Confronto con l'edificio di riferimento (nuove costruzioni, ampliamenti, ristrutturazioni di 1° livello).</summary>
    Public ReadOnly Property BUrif As Boolean
        Get
            Return TipoInterv < TipoIntervento.intRistr2
        End Get
    End Property

    ''' <summary>Ristrutturazione di 2° livello: i limiti comprendono i ponti termici, che la relazione elenca.</summary>
    Public ReadOnly Property BUpt As Boolean
        Get
            Return TipoInterv = TipoIntervento.intRistr2
        End Get
    End Property

    ''' <summary>Descrizione dei tipi di intervento nella relazione.</summary>
    Private Shared ReadOnly TipoProgDescr As String() = {"Nuova costruzione, demolizione e ricostruzione, ampliamento con nuovo impianto",
        "Ampliamento con estensione di impianto", "Ristrutturazione importante di 1° livello", "Ristrutturazione importante di 2° livello",
        "Riqualificazione energetica", "Edificio esistente senza necessità di confronto con i limiti"}

    ''' <summary>Periodi della data di richiesta del titolo abilitativo (per gli edifici pubblici il secondo passo è il 2019).</summary>
    Public ReadOnly Property PeriodoLim As String()
        Get
            Dim a As String = If(DestUsoIsPriv = 1, "2021", "2019")
            Return {"Fino al 30/09/2015", $"Dal 01/10/2015 al 31/12/{CInt(a) - 1}", $"Dal 01/01/{a} al 02/06/2026", "Dal 03/06/2026"}
        End Get
    End Property

#Region "Limiti di trasmittanza"
    ' (periodo, elemento 0 coperture / 1 pareti / 2 pavimenti, zona A..F)
    ''' <summary>Requisiti per gli edifici esistenti: D.Lgs. 192/2005 all. C (fino al 2015), DM 26/06/2015 app. B tab. 1-3 (2015 e 2019/2021).</summary>
    Private Shared ReadOnly UlimTab As Double(,,) = {
        {{0.38, 0.38, 0.38, 0.32, 0.3, 0.29}, {0.62, 0.48, 0.4, 0.36, 0.34, 0.33}, {0.65, 0.49, 0.42, 0.36, 0.33, 0.32}},
        {{0.34, 0.34, 0.34, 0.28, 0.26, 0.24}, {0.45, 0.45, 0.4, 0.36, 0.3, 0.28}, {0.48, 0.48, 0.42, 0.36, 0.31, 0.3}},
        {{0.32, 0.32, 0.32, 0.26, 0.24, 0.22}, {0.4, 0.4, 0.36, 0.32, 0.28, 0.26}, {0.42, 0.42, 0.38, 0.32, 0.29, 0.28}}}
    ''' <summary>Detrazioni fiscali: DM 26/01/2010 all. B, poi DM 06/08/2020 all. E.</summary>
    Private Shared ReadOnly UdetrTab As Double(,,) = {
        {{0.32, 0.32, 0.32, 0.26, 0.24, 0.23}, {0.54, 0.41, 0.34, 0.29, 0.27, 0.26}, {0.6, 0.46, 0.4, 0.34, 0.3, 0.28}},
        {{0.27, 0.27, 0.27, 0.22, 0.2, 0.19}, {0.38, 0.38, 0.3, 0.26, 0.23, 0.22}, {0.4, 0.4, 0.3, 0.28, 0.25, 0.23}}}

    ''' <summary>Colonna delle tabelle: esposizione 0 coperture, negativa pavimenti, altrimenti pareti.</summary>
    Private Shared Function Elem(orient As Integer) As Integer
        Return If(orient = 0, 0, If(orient < 0, 2, 1))
    End Function

    Private ReadOnly Property Zona As Integer
        Get
            Return Math.Max(0, "ABCDEF".IndexOf(Clima.Zc))
        End Get
    End Property

    ''' <summary>
    ''' Periodo dei valori: 0 fino al 2015, 1 dal 2015, 2 dal 2019/2021. Il periodo dal 03/06/2026 (DM 28/10/2025)
    ''' usa per ora gli ultimi valori del DM 26/06/2015.
    ''' </summary>
    Private ReadOnly Property Periodo As Integer
        Get
            Return Math.Min(Math.Max(AnnoLim, 0), 2)
        End Get
    End Property

    ''' <summary>Trasmittanza dell'edificio di riferimento (DM 26/06/2015 app. A) per esposizione: 0 coperture, 1 pareti, -1 pavimenti.</summary>
    Public Overridable Function Urif(orient As Integer) As Double
        If Periodo = 0 Then Return UlimTab(0, Elem(orient), Zona)
        Return ZenvozoRif.Urif(CByte(Periodo - 1), Elem(orient))
    End Function

    ''' <summary>Trasmittanza massima dei requisiti minimi per gli edifici esistenti.</summary>
    Public Overridable Function Ulim(orient As Integer) As Double
        Return UlimTab(Periodo, Elem(orient), Zona)
    End Function

    ''' <summary>Trasmittanza massima per le detrazioni fiscali.</summary>
    Public Overridable Function Udetr(orient As Integer) As Double
        Return UdetrTab(If(Periodo < 2, 0, 1), Elem(orient), Zona)
    End Function
#End Region

    ''' <summary>Nuovo clima: orario (ClsClimaOra) se bOra, altrimenti mensile.</summary>
    Public Function CreaClima(bOra As Boolean) As ClsClima
        Return If(bOra, New ClsClimaOra, New ClsClima)
    End Function

    ''' <summary>Passa al clima orario o mensile conservando località e dati del clima corrente.</summary>
    Public Overridable Sub ApriClima(bOra As Boolean)
        If Clima IsNot Nothing AndAlso TypeOf Clima Is ClsClimaOra = bOra Then Exit Sub
        Dim c As ClsClima = CreaClima(bOra)
        If Clima IsNot Nothing Then c.CopiaDa(Clima)
        Clima = c
    End Sub

    ''' <summary>Aspetto di una maschera del programma.</summary>
    Public Overridable Sub ColForm(ByRef frm As Form)
        frm.BackColor = System.Drawing.Color.White
        ZenvozoForm.ColControlli(frm.Controls)
    End Sub

#Region "File di progetto"
    ''' <summary>Riga della tabella prog: dati dell'edificio e identità del clima.</summary>
    Public Overridable Sub Salva(cnn As OleDbConnection)
        Using cmd As New OleDbCommand("INSERT INTO prog (descr, IDcom, alt, sigla, siglaRif, indNorma, indGG, tipoProg, bDetr, destUso, annoLim) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", cnn)
            For Each v As Object In New Object() {Descr, Clima.ID, Clima.Alt, Clima.Sigla, Clima.SiglaRif, Clima.IndNorma, Clima.IndGG, CInt(TipoInterv), Bdetr, DestUsoIsPriv, AnnoLim}
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Overridable Sub Apri(cnn As OleDbConnection)
        Using cmd As New OleDbCommand("SELECT * FROM prog", cnn), DR As IDataReader = cmd.ExecuteReader
            If DR.Read Then Apri(DR)
        End Using
    End Sub

    ''' <summary>Dati dell'edificio dalla riga di prog; il clima si ricarica dalla stessa riga.</summary>
    Public Overridable Sub Apri(DR As IDataReader)
        Descr = DR("descr").ToString
        TipoInterv = CType(CInt(DR("tipoProg")), TipoIntervento)
        Bdetr = Convert.ToBoolean(DR("bDetr"))
        DestUsoIsPriv = CByte(DR("destUso"))
        AnnoLim = CInt(DR("annoLim"))
        Clima.Apri(DR)
    End Sub

    ''' <summary>Il progetto di base non ha strutture: i programmi leggono qui le proprie.</summary>
    Public Overridable Sub ApriPareti(cnn As OleDbConnection)
    End Sub

    Public Overridable Function SalvaAsync(cnn As OleDbConnection) As Task
        Return Task.Run(Sub()
                            cnn.Open()
                            Try
                                Salva(cnn) : CondInt.Salva(cnn, 0) : Anagr.Salva(cnn)
                            Finally
                                cnn.Close()
                            End Try
                        End Sub)
    End Function

    Public Overridable Function ApriAsync(cnn As OleDbConnection) As Task(Of ClsProg)
        Return Task.Run(Function()
                            cnn.Open()
                            Try
                                Anagr.Apri(cnn) : Apri(cnn) : CondInt.Apri(cnn, 0) : ApriPareti(cnn)
                            Finally
                                cnn.Close()
                            End Try
                            Return Me
                        End Function)
    End Function

    Public Overridable Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)
        Return Task.Run(Function()
                            cnn.Open()
                            Try
                                Anagr.Apri(cnn)
                                Using cmd As New SQLiteCommand("SELECT * FROM prog", cnn), DR As IDataReader = cmd.ExecuteReader
                                    If DR.Read Then Apri(DR)
                                End Using
                                CondInt.Apri(cnn, 0)
                            Finally
                                cnn.Close()
                            End Try
                            Return Me
                        End Function)
    End Function
#End Region

#Region "Relazione"
    ''' <summary>Relazione con le sezioni di bSelRel: per ogni nome si chiama il metodo pubblico Scrivi&lt;nome&gt;(Section).</summary>
    Public Overridable Function CreaDoc() As Document
        Dim doc As New Document With {.UseCmykColor = True}
        Dim sec As Section = doc.AddSection
        DefinisciStili(sec)
        sec.AddParagraph("RELAZIONE DI PROGETTO", "Heading1")
        For Each srel In bSelRel
            Dim meth As MethodInfo = Me.GetType.GetMethod("Scrivi" & srel)
            If meth IsNot Nothing Then meth.Invoke(Me, New Object() {sec})
        Next
        DefinisciFooter(sec)
        Return doc
    End Function

    ''' <summary>Stili della relazione (titoli, "ped" per i pedici, "sym" per le lettere greche) e margini della sezione.</summary>
    Public Sub DefinisciStili(sec As Section)
        FontDiSistema.Imposta()
        Dim st = sec.Document.Styles
        With st("Normal")
            .Font.Name = "Arial" : .Font.Size = 10 : .Font.Color = Colors.Black
            .ParagraphFormat.Alignment = ParagraphAlignment.Justify
            .ParagraphFormat.LineSpacingRule = LineSpacingRule.Single
        End With
        For Each h In {("Heading1", 14), ("Heading2", 13), ("Heading3", 12), ("Heading4", 11)}
            With st(h.Item1)
                .Font.Name = "Arial" : .Font.Size = h.Item2 : .Font.Bold = True
                .ParagraphFormat.SpaceBefore = 6 : .ParagraphFormat.SpaceAfter = 6
                .ParagraphFormat.Alignment = If(h.Item2 = 14, ParagraphAlignment.Center, ParagraphAlignment.Justify)
            End With
        Next
        If st.GetIndex("ped") < 0 Then st.AddStyle("ped", "DefaultParagraphFont").Font.Subscript = True
        If st.GetIndex("sym") < 0 Then st.AddStyle("sym", "DefaultParagraphFont")
        st("Footer").ParagraphFormat.AddTabStop("8cm", MD.TabAlignment.Center)
        sec.PageSetup = sec.Document.DefaultPageSetup.Clone
        sec.PageSetup.TopMargin = "2.5cm" : sec.PageSetup.BottomMargin = "2cm"
        sec.PageSetup.LeftMargin = "2cm" : sec.PageSetup.RightMargin = "2cm"
    End Sub

    ''' <summary>Piè di pagina con il programma e la sua versione.</summary>
    Public Sub DefinisciFooter(sec As Section)
        Dim a As Assembly = If(Assembly.GetEntryAssembly, GetType(ClsProg).Assembly)
        Dim prod = a.GetCustomAttribute(Of AssemblyProductAttribute)
        Dim v = a.GetName.Version
        Dim p As New Paragraph
        p.AddText($"Calcoli eseguiti con il software {If(prod?.Product, a.GetName.Name)} {v.Major}.{v.Minor}.{v.Build}")
        sec.Footers.Primary.Add(p)
    End Sub

    ''' <summary>Tabella a due colonne (intestazione grigia, valore) con le righe date.</summary>
    Private Shared Function Tabella2(sec As Section, w0 As String, w1 As String, righe As IEnumerable(Of (String, String))) As Table
        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center
        tab.AddColumn(w0).Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn(w1)
        For Each r In righe
            Dim row As Row = tab.AddRow
            row(0).AddParagraph(r.Item1)
            row(1).AddParagraph(If(r.Item2, ""))
        Next
        Return tab
    End Function

    Public Sub ScriviDatiProg(sec As Section)
        sec.AddParagraph("DATI DEL PROGETTO", "Heading2")
        Tabella2(sec, "5.5cm", "11.5cm", {("Nome del progetto", Descr), ("Committente", Anagr.committente), ("Indirizzo", Anagr.indirizzo),
                 ("Telefono", Anagr.telefono), ("E-mail", Anagr.email), ("Calcolo eseguito da", Anagr.esecutore), ("Commento", Anagr.commento)})
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    ''' <summary>Tipo di intervento, destinazione, periodo e zona; la pagina si chiude qui solo per le nuove costruzioni (i programmi aggiungono i limiti).</summary>
    Public Overridable Sub ScriviDatiEdif(sec As Section)
        sec.AddParagraph("DATI DELL'EDIFICIO", "Heading2")
        Dim righe As New List(Of (String, String)) From {("Tipologia di intervento", TipoProgDescr(TipoInterv)),
            ("Destinazione d'uso", If(DestUsoIsPriv = 1, "Privato", "Pubblico")), ("Zona climatica", Clima.Zc)}
        If TipoInterv < TipoIntervento.intEsistente Then
            righe.Add(("Data di richiesta titolo abilitativo", PeriodoLim(Math.Min(Math.Max(AnnoLim, 0), 3))))
            righe.Add(("Detrazioni fiscali", If(Bdetr, "Sì", "No")))
        End If
        Tabella2(sec, "5.5cm", "11.5cm", righe)
        If TipoInterv = TipoIntervento.intNew Then
            sec.AddParagraph()
            sec.AddPageBreak()
        End If
    End Sub

    ''' <summary>Simboli della tabella legenda. L'ultima riga (avvertenza sui ponti termici) resta senza simbolo: la completa il programma che calcola i ponti.</summary>
    Public Overridable Sub ScriviLegenda(sec As Section)
        Dim dt As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")
        sec.AddParagraph("ELENCO DEI SIMBOLI", "Heading2")
        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center
        tab.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
        tab.AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
        Dim row As Row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = ParagraphAlignment.Center
        row(0).AddParagraph("Grandezza") : row(1).AddParagraph("Simbolo") : row(2).AddParagraph("Unità di misura")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            row = tab.AddRow
            If dr("Grandezza").ToString = "" Then
                ' Riga di separazione.
                row.Borders.Visible = False
                row.Shading.Color = Colors.Transparent
                Continue For
            End If
            row(0).AddParagraph(dr("Grandezza").ToString)
            Dim p As Paragraph = row(1).AddParagraph
            If Not IsDBNull(dr("Unicode")) Then
                If i < dt.Rows.Count - 1 Then
                    ZenvozoRtfRep.FT(p, ChrW(CInt(dr("Unicode"))), dr("Font").ToString)
                    p.Format.Font.Color = MD.Color.Parse(dr("Colore").ToString)
                End If
            ElseIf dr("Simbolo").ToString = "" Then
                ' Intestazione di gruppo (esiti delle verifiche).
                row(0).MergeRight = 2
                row.Shading.Color = ZenvozoRtfRep.lightGray
            Else
                ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(p, dr("Simbolo").ToString, dr("Font").ToString), dr("Pedice").ToString, "ped")
                row(2).AddParagraph(dr("Unità di misura").ToString)
            End If
        Next
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    ''' <summary>Località e dati annuali del clima esterno; i programmi aggiungono la tabella mensile.</summary>
    Public Overridable Sub ScriviClima(sec As Section)
        sec.AddParagraph("DATI CLIMATICI ESTERNI", "Heading2")
        Dim cl As ClsClima = Clima
        Tabella2(sec, "10cm", "7cm", {
            ("Provincia di appartenenza", If(cl.Sigla = "", "", cl.Sigla & " - " & StrConv(cl.Prov, VbStrConv.ProperCase))),
            ("Comune di", cl.Comune), ("Provincia di riferimento per il calcolo dei dati climatici", cl.SiglaRif),
            ("Latitudine", $"{cl.LatGr}° {cl.LatMin}'"), ("Longitudine", $"{cl.LongGr}° {cl.LongMin}'"),
            ("Altitudine s.l.m. [m]", cl.Alt.ToString("0")), ("Temperatura di progetto [°C]", cl.Tprog.ToString("0.0")),
            ("Temperatura media annuale [°C]", cl.Tme.ToString("0.0")),
            ("Temperatura media stagione di riscaldamento [°C]", cl.TmeRisc.ToString("0.0")),
            ("Fonte dei dati climatici", If(cl.IndNorma < 0, "Dati dell'utente", If(cl.IndNorma = 1, "UNI 10349:2016", "UNI 10349:1994"))),
            ("Gradi giorno", cl.GG.ToString("0")), ("Fonte dei gradi giorno", If(cl.IndGG = 1, "UNI 10349:2016", "DPR 412/93")),
            ("Zona climatica", cl.Zc), ("Densità dell'aria [kg/m³]", cl.RhoA.ToString("0.000")),
            ("Durata della stagione di riscaldamento [giorni]", cl.Drisc.ToString),
            ("Irradianza media del mese di massima insolazione [W/m²]", cl.Ims.ToString("0.0")),
            ("Velocità del vento media annuale [m/s]", cl.VventM.ToString("0.0"))})
    End Sub

    Public Sub ScriviClimaInt(sec As Section)
        Dim leg As DataRow() = ZenvozoIO.dsZenvozo.Tables("legenda").Select("ID>0 AND ID<12 AND ID<>3", "ID")
        Dim ci As ClsCondSup = CondInt
        sec.AddParagraph("DATI CLIMATICI INTERNI", "Heading2")
        Dim RMin = Function(r As Double, m As Integer) If(r < 0 OrElse m = 0, "---", r.ToString("0.000"))
        Tabella2(sec, "10cm", "7cm", {("Mese critico per la condensa", ZenvozoUtil.Mese(ci.IndMese100)),
            ("Resistenza minima per evitare condensa [m²K/W]", RMin(ci.ResMin100, ci.IndMese100)),
            ("Mese critico per il rischio muffa", ZenvozoUtil.Mese(ci.IndMese80)),
            ("Resistenza minima per evitare rischio muffa [m²K/W]", RMin(ci.ResMin80, ci.IndMese80))})
        sec.AddParagraph()

        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center
        tab.AddColumn("2cm").Shading.Color = ZenvozoRtfRep.lightGray
        For k As Integer = 1 To 10
            tab.AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Center
        Next
        Dim row As Row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        For k As Integer = 1 To 10
            Dim p = ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(row(k).AddParagraph, leg(k - 1)("Simbolo").ToString, leg(k - 1)("Font").ToString), leg(k - 1)("Pedice").ToString, "ped")
            p.AddLineBreak()
            p.AddText($"[{leg(k - 1)("Unità di misura")}]")
        Next
        ' Un fattore di temperatura pari o maggiore di 1 non si risolve con il solo isolamento: asterisco e nota.
        Dim bNota As Boolean = False
        Dim Fatt = Function(f As Double) As String
                       If Not (f > -1000 AndAlso f < 1000) Then Return "-"
                       If f >= 1 Then bNota = True
                       Return f.ToString("0.000") & If(f >= 1, "*", "")
                   End Function
        For m As Integer = 1 To 12
            row = tab.AddRow
            Dim v As String() = {ZenvozoUtil.Mese(m), ci.Te(m).ToString("0.0"), ci.Pe(m).ToString("0"), ci.Ti(m).ToString("0.0"),
                ci.Pi(m).ToString("0"), (100 * ci.URi(m)).ToString("0.0"), ci.Psat80(m).ToString("0"), ci.TsupMin80(m).ToString("0.0"),
                ci.TsupMin100(m).ToString("0.0"), Fatt(ci.FattTemp80(m)), Fatt(ci.FattTemp100(m))}
            For k As Integer = 0 To 10
                row(k).AddParagraph(v(k))
            Next
        Next
        If bNota Then
            sec.AddParagraph("*La combinazione dei valori di temperatura e umidità porta ad un fattore di temperatura maggiore di 1. Pertanto non è possibile risolvere il problema " &
                             "del rischio di formazione di muffa attraverso il solo isolamento termico della stratigrafia, ma occorre agire sull'umidità degli ambienti interni " &
                             "attraverso una corretta progettazione dei ricambi d'aria.")
            sec.AddParagraph("In questo caso il calcolo è condotto con le condizioni climatiche del secondo mese più critico (con fattore di temperatura minore di 1). " &
                             "Consigliamo di porre attenzione alla ventilazione dei locali interni.")
        End If
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
#End Region
End Class
