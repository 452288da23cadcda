' Builds, stores and reloads an opaque-envelope project (a list of wall structures plus climate,
' internal conditions and registry data) and renders its report as a MigraDoc document. CreaDoc
' assembles the report by reflection: each name in bSelRel selects a public "Scrivi" method,
' called first on the project and then on every structure flagged bRel, so one list drives both
' levels. The climate object is shared: ApriClima and the loaders may replace Clima, and every
' structure must then receive the new instance. Saving and loading run their database work on a
' background task, and progress updates go back to the form through Invoke.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Math
Imports System.Reflection
Imports System.Windows.Forms
Imports it.zenvozo.base
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Shapes
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables

Public Class ClsProgPan
Inherits ClsProg

    ''' <summary>
    ''' Gives every project form a white background and the program icon, then applies the shared
    ''' control styling to the form's controls.
    ''' </summary>
    Public Overrides Sub ColForm(ByRef frm As System.Windows.Forms.Form)
        frm.BackColor = System.Drawing.Color.White
        frm.Icon = My.Resources.pan
        ZenvozoForm.ColControlli(frm.Controls)
    End Sub

    ''' <summary>
    ''' Structures in a fixed order: ApriPareti fills it in IDpar order, SalvaAsync saves it with
    ''' 1-based positions, and the report numbers only the bRel entries in this same order.
    ''' </summary>
    Public Pareti As New List(Of ClsParetePan)
    ''' <summary>
    ''' Suffixes of the report sections to print, in print order; CreaDoc iterates it directly, so
    ''' it must be set before a report is built.
    ''' </summary>
    Public bSelRel As List(Of String)

    ''' <summary>
    ''' A new project starts with the hourly climate class, not the monthly one.
    ''' </summary>
    Public Sub New()
        ApplCol = ZenvozoGraf.colPan
        Clima = New ClsClimaOra
        CondInt = New ClsCondSup
    End Sub

    Public Overrides Property TipoInterv As TipoIntervento
        Set(ByVal value As TipoIntervento)
            MyBase.TipoInterv = value
            ' Any intervention type other than intCondEmis clears BIso on every structure; the
            ' base setter runs first, so the getter already returns the new value.
            If value <> TipoIntervento.intCondEmis Then
                Pareti.ForEach(Sub(par) par.BIso = False)
            End If
        End Set
        Get
            Return MyBase.TipoInterv
        End Get
    End Property

    ''' <summary>
    ''' A change between monthly and hourly climate reaches the structures (their condensation
    ''' calculator) and, once the tree lists them, their nodes.
    ''' </summary>
    Public Overrides Sub ApriClima(bOra As Boolean)
        ' The previous reference shows whether the base call actually swapped the climate object;
        ' when it did not, nothing downstream needs updating.
        Dim prima As ClsClima = Clima
        MyBase.ApriClima(bOra)
        If Clima Is prima Then Exit Sub
        Pareti.ForEach(Sub(par) par.Clima = Clima)
        ' m_FrmMainPan is checked instead of FrmMainPan, so the main form's default instance is
        ' never created here. The nodes are rewritten by index only when the "ndPareti" branch has
        ' exactly one node per structure, which keeps index i on the right node.
        If My.Forms.m_FrmMainPan Is Nothing OrElse FrmMainPan.TrvProg.Nodes(0).Nodes("ndPareti").Nodes.Count <> Pareti.Count Then Exit Sub
        For i As Integer = 0 To Pareti.Count - 1
            FrmMainPan.ScriviNodo(i)
        Next
    End Sub

    Public Overrides Function Urif(ByVal orient As Integer) As Double
        ' Orientation is capped at 1 before the base lookup, so 5 becomes 1 while 0 and -1 pass
        ' through unchanged; Ulim and Udetr below do the same.
        Return MyBase.Urif(Min(orient, 1))
    End Function

    Public Overrides Function Ulim(ByVal orient As Integer) As Double
        Return MyBase.Ulim(Min(orient, 1))
    End Function

    Public Overrides Function Udetr(ByVal orient As Integer) As Double
        Return MyBase.Udetr(Min(orient, 1))
    End Function

    Public Overrides Function CreaDoc() As MigraDoc.DocumentObjectModel.Document
        Dim doc As Document
        Dim secMain As Section
        Dim tabImp As Table
        Dim par As Paragraph

        doc = New Document()
        doc.UseCmykColor = True
        secMain = doc.AddSection()
        DefinisciStili(secMain)

        ' The title is a single 17 cm grey cell with a border, shown above every section.
        tabImp = secMain.AddTable()
        tabImp.AddColumn("17cm").Shading.Color = ZenvozoRtfRep.lightGray
        tabImp.Borders.Width = 1
        tabImp.Rows.VerticalAlignment = VerticalAlignment.Center

        par = tabImp.AddRow()(0).AddParagraph("RELAZIONE DI PROGETTO - ANALISI INVOLUCRO OPACO")
        par.Style = "Heading1"

        secMain.AddParagraph()

        ' Reflection runs "Scrivi" plus each name on the runtime type. A name with no matching
        ' public method is skipped silently, so an unknown entry simply prints nothing.
        For Each srel In bSelRel
            Dim meth As MethodInfo
            meth = Me.GetType.GetMethod("Scrivi" & srel)
            If meth IsNot Nothing Then meth.Invoke(Me, New Object() {secMain})
        Next

        'dati pareti
        Dim np As Integer = 0
        ' np counts only included structures, so with three structures where only the first and
        ' third have bRel set, the headings read "Struttura 1" and "Struttura 2".
        For Each p In (From x As ClsParetePan In Pareti Where x.bRel)
            np += 1
            secMain.AddParagraph(String.Format("Struttura {0}: {1}", np, p.Descr)).Style = "Heading3"

            For Each srel In bSelRel
                Dim meth As MethodInfo
                ' The same suffixes are looked up on ClsParetePan, so one name can add a
                ' project-level section and a per-structure section.
                meth = GetType(ClsParetePan).GetMethod("Scrivi" & srel)
                If meth IsNot Nothing Then meth.Invoke(p, New Object() {secMain})
            Next
        Next

        DefinisciFooter(secMain)
        Return doc
    End Function

    Public Overrides Sub ScriviLegenda(sec As Section)
        MyBase.ScriviLegenda(sec)
        ' The base legend table must already be the section's last table, with at least two cells
        ' in its final row; the glyph is appended to that row's second cell.
        Dim dtLeg As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")

        With sec.LastTable
            Dim pLeg As Paragraph = .Rows(.Rows.Count - 1)(1).Elements.OfType(Of Paragraph).First
            ' First throws if the legend has no row for this quantity. The symbol is built from
            ' the row's Unicode code point, font and colour.
            Dim drLeg As DataRow = dtLeg.Select("Grandezza='Attenzione ai ponti termici'").First
            ZenvozoRtfRep.FT(pLeg, ChrW(CInt(drLeg("Unicode"))), drLeg("Font").ToString)
            pLeg.Format.Font.Color = Color.Parse(drLeg("Colore").ToString)
        End With
    End Sub

    Public Overrides Sub ScriviClima(ByVal sec As Section)
        MyBase.ScriviClima(sec)
        Dim dtLeg As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")
        sec.AddParagraph()

        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center

        ' One 2 cm label column plus twelve 1.25 cm data columns: three for the quantities, then
        ' nine for irradiance.
        tab.AddColumn("2cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i As Integer = 0 To 11
            tab.AddColumn("1.25cm").Format.Alignment = ParagraphAlignment.Right
        Next

        Dim row As Row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = ParagraphAlignment.Center
        ' The top-left cell spans both header rows and loses its fill and its top and left
        ' borders, leaving a blank corner.
        row(0).MergeDown = 1
        row(0).Shading.Color = Colors.Transparent
        row(0).Borders.Top.Width = 0
        row(0).Borders.Left.Width = 0

        For j As Integer = 1 To 3
            Dim para As Paragraph = row(j).AddParagraph()
            ' The first three legend rows supply the symbol and subscript of the temperature,
            ' pressure and humidity columns, in that order.
            ZenvozoRtfRep.FT(para, dtLeg.Rows(j - 1)("Simbolo").ToString, dtLeg.Rows(j - 1)("Font").ToString)
            ZenvozoRtfRep.FT(para, dtLeg.Rows(j - 1)("Pedice").ToString, "ped")
        Next
        For i As Integer = 0 To 8
            ' Columns 4 to 12 hold one irradiance heading per orientation, H with the orientation
            ' label from Sorient(0..8) as subscript.
            ZenvozoRtfRep.FT(row(4 + i).AddParagraph("H"), ZenvozoStringhe.Sorient(i).Item2, "ped")
        Next

        row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = ParagraphAlignment.Center

        For j As Integer = 1 To 3
            row(j).AddParagraph(String.Format("[{0}]", dtLeg.Rows(j - 1)("Unità di misura").ToString))
        Next
        row(4).AddParagraph("[kWh/m²]")
        ' MergeRight of 8 makes the unit cell span the nine irradiance columns 4 through 12.
        row(4).MergeRight = 8

        ' Months are indexed 1 to 12 in Clima.Mesi; irradiance uses indices 0 to 8, matching the
        ' nine header columns.
        For i As Integer = 1 To 12
            row = tab.AddRow
            row(0).AddParagraph(ZenvozoUtil.Mese(i))
            row(1).AddParagraph(Clima.Mesi(i).Te.ToString("0.0"))
            row(2).AddParagraph(Clima.Mesi(i).Press.ToString("0"))
            row(3).AddParagraph(Clima.Mesi(i).Urel.ToString("0.0"))
            For j As Integer = 0 To 8
                row(4 + j).AddParagraph(Clima.Mesi(i).Irr(j).ToString("0.0"))
            Next
        Next

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    Public Overrides Sub ScriviDatiEdif(ByVal sec As Section)
        MyBase.ScriviDatiEdif(sec)
        ' New-construction projects get only the base building data, with no transmittance table.
        If TipoInterv = TipoIntervento.intNew Then Exit Sub
        sec.AddParagraph()

        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center

        tab.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i As Integer = 0 To 2
            tab.AddColumn("2.33cm").Format.Alignment = ParagraphAlignment.Center
        Next

        Dim row As Row = tab.AddRow
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = ParagraphAlignment.Center
        row(1).AddParagraph("Coperture")
        row(2).AddParagraph("Pareti")
        row(3).AddParagraph("Pavimenti")

        row = tab.AddRow
        ' The column order of Coperture, Pareti and Pavimenti maps to orientation 0, 1 and -1 in
        ' the lookups below.
        Dim RifOrient() As Integer = {0, 1, -1}

        ' A single row shows either the reference-building values (BUrif) or the
        ' minimum-requirement limits, never both; the tax-deduction row is added on top when Bdetr
        ' is set.
        If BUrif Then
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(row(0).AddParagraph(), "Trasmittanza dell'edificio di riferimento U"), "rif", "ped"), " [W/m²K]")
            For i As Integer = 0 To 2
                row(1 + i).AddParagraph(Urif(RifOrient(i)).ToString("0.00"))
            Next
        Else
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(row(0).AddParagraph(), "Trasmittanza massima requisiti minimi U"), "lim", "ped"), " [W/m²K]")
            For i As Integer = 0 To 2
                row(1 + i).AddParagraph(Ulim(RifOrient(i)).ToString("0.00"))
            Next
        End If

        If Bdetr Then
            row = tab.AddRow
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(row(0).AddParagraph(), "Trasmittanza massima detrazioni fiscali U"), "bonus", "ped"), " [W/m²K]")
            For i As Integer = 0 To 2
                row(1 + i).AddParagraph(Udetr(RifOrient(i)).ToString("0.00"))
            Next
        End If

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    ''' <summary>
    ''' Declared without a modifier, so it is public and CreaDoc can reach it through the name
    ''' "ElencoPar".
    ''' </summary>
    Sub ScriviElencoPar(ByVal sec As Section)
        sec.AddParagraph("ELENCO STRUTTURE", "Heading2")

        Dim tab As Table = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = VerticalAlignment.Center

        tab.AddColumn("1cm")
        tab.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
        tab.Columns(0).Format.Alignment = ParagraphAlignment.Center

        tab.AddColumn("6.5cm").Format.Alignment = ParagraphAlignment.Left
        tab.AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Left
        tab.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Right
        tab.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Right

        Dim row As Row

        row = tab.AddRow()
        row.Shading.Color = ZenvozoRtfRep.lightGray
        row.Format.Alignment = ParagraphAlignment.Center
        row(1).AddParagraph("Descrizione")
        row(2).AddParagraph("Tipo")
        row(3).AddParagraph(String.Format("U{0}[W/m²K]", vbCrLf))
        ZenvozoRtfRep.FT(row(4).AddParagraph("Y"), "ie", "ped").AddText(String.Format("{0}[W/m²K]", vbCrLf))

        Dim num As Integer = 0
        ' The row numbers follow the same bRel filter and order as CreaDoc, so they match the
        ' "Struttura n" headings.
        For Each Par In (From x As ClsParetePan In Pareti Where x.bRel)
            num += 1
            row = tab.AddRow

            row(0).AddParagraph(num.ToString)
            row(1).AddParagraph(Par.Descr)
            row(2).AddParagraph(Par.OrientDescr)
            ' U and the periodic transmittance Yie are printed to three decimals.
            row(3).AddParagraph(Par.U.ToString("0.000"))
            row(4).AddParagraph(Par.Yie.ToString("0.000"))
        Next

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    Public Overrides Sub Salva(ByVal cnn As System.Data.OleDb.OleDbConnection)
        Dim tr As OleDbTransaction = cnn.BeginTransaction
        Dim cmd As New OleDbCommand("", cnn, tr)

        ' OleDb binds parameters by position, so the AddWithValue calls must follow the order of
        ' the VALUES list.
        cmd.CommandText = "INSERT INTO prog (descr, IDcom, alt, sigla, siglaRif, indNorma, indGG, tipoProg, bDetr, destUso, annoLim)" &
                          " VALUES (@descr, @IDcom, @alt, @sigla, @siglaRif, @indNorma, @indGG, @tipoProg, @bDetr, @destUso, @annoLim)"
        With cmd.Parameters
            .AddWithValue("@descr", Descr)
            .AddWithValue("@IDcom", Clima.ID)
            .AddWithValue("@alt", Clima.Alt)
            .AddWithValue("@sigla", Clima.Sigla)
            .AddWithValue("@siglaRif", Clima.SiglaRif)
            .AddWithValue("@indNorma", Clima.IndNorma)
            .AddWithValue("@indGG", Clima.IndGG)
            .AddWithValue("@tipoProg", TipoInterv)
            .AddWithValue("@bDetr", Bdetr)
            .AddWithValue("@destUso", DestUsoIsPriv)
            .AddWithValue("@annoLim", AnnoLim)
        End With
        cmd.ExecuteNonQuery()
        tr.Commit()

        ' A user-defined climate (negative IndNorma) is written after the commit and outside the
        ' transaction.
        If Clima.IndNorma < 0 Then Clima.SalvaUte(cnn)

    End Sub

    Public Overrides Sub Apri(ByVal cnn As System.Data.OleDb.OleDbConnection)
        MyBase.Apri(cnn)
        Clima.Apri(cnn)

        If Clima.IndNorma < 0 Then
            ' The ID is kept before Clima is replaced, because ApriUte needs it on the new object.
            Dim ID As Integer = Clima.ID
            Dim sql As String = "SELECT COUNT(*) FROM datiOrari WHERE IDloc=@IDloc"
            Dim bExtT As Boolean
            Using cmd As New OleDbCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@IDloc", ID)
                ' Whether datiOrari has any rows for this location decides which climate class
                ' CreaClima builds.
                bExtT = Convert.ToInt32(cmd.ExecuteScalar()) > 0
            End Using
            Clima = CreaClima(bExtT)
            Clima.ApriUte(cnn, ID)
        End If
    End Sub

    ''' <summary>
    ''' Adds nothing to the base reader-based load; the SQLite path relies on it.
    ''' </summary>
    Public Overrides Sub Apri(DR As IDataReader)
        MyBase.Apri(DR)
    End Sub

    Public Overrides Sub ApriPareti(ByVal cnn As OleDb.OleDbConnection)
        Dim cmd As New OleDbCommand("", cnn)
        Dim par As ClsParetePan

        cmd.CommandText = "SELECT * FROM pareti ORDER BY IDpar"
        Dim DR As OleDbDataReader = cmd.ExecuteReader
        Do While DR.Read
            ' Each structure loads its own layers through the connection, keyed by its IDpar, and
            ' is appended to Pareti.
            par = New ClsParetePan
            par.Apri(cnn, "pareti", "paretiMat", 0, CInt(DR("IDpar")), "")
            Pareti.Add(par)
        Loop
        DR.Close()
    End Sub

    Public Overrides Async Function SalvaAsync(ByVal cnn As System.Data.OleDb.OleDbConnection) As Task

        ' Apri la connessione.
        cnn.Open()
        ' The form is captured once so the background lambda and the Finally block use the same
        ' instance.
        Dim FrmMain As FrmMainPan = FrmMainPan

        Try
            FrmMain.prbCalc.Value = 0
            FrmMain.prbCalc.Maximum = Pareti.Count
            FrmMain.prbCalc.Visible = True
            ' Progress is set through Invoke because the save loop runs on a thread-pool thread
            ' while the bar belongs to the UI thread.
            Dim progressUpdate As Action(Of Integer) = Sub(progress As Integer)
                                                           FrmMain.Invoke(Sub() FrmMain.prbCalc.Value = progress)
                                                       End Sub

            ' Esegui operazioni asincrone o sincrone senza bloccare l'UI
            Await Task.Run(Sub()
                               ' Save order: the project row, internal conditions, registry data,
                               ' then each structure with its 1-based position n; the bar advances
                               ' before each structure is written.
                               Salva(cnn)
                               CondInt.Salva(cnn, 0)
                               Anagr.Salva(cnn)
                               Dim n As Integer = 0
                               For Each par In Pareti
                                   n = n + 1
                                   progressUpdate(n)
                                   par.Salva(cnn, "pareti", "paretiMat", 0, n)
                               Next

                           End Sub).ConfigureAwait(False)


        Catch ex As Exception
            ' Any exception from the background work only shows a message box; the task still
            ' completes normally.
            MessageBox.Show(String.Format("Errore durante il salvataggio: {0}", ex.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block closes the connection and hides the bar whether the save succeeded
            ' or not.
            cnn.Close() ' Usa Finally per garantire la chiusura della connessione.
            FrmMain.Invoke(Sub() FrmMain.prbCalc.Visible = False)
        End Try
    End Function

    Public Overrides Async Function ApriAsync(ByVal cnn As System.Data.OleDb.OleDbConnection) As Task(Of ClsProg)
        ' Apri la connessione.
        Await cnn.OpenAsync()
        Dim FrmMain As FrmMainPan = FrmMainPan

        Try
            ' Esegui operazioni asincrone o sincrone senza bloccare l'UI
            Await Task.Run(Sub()
                               Anagr.Apri(cnn)
                               Apri(cnn)
                               CondInt.Apri(cnn, 0)
                               ApriPareti(cnn)
                           End Sub).ConfigureAwait(False)


        Catch ex As Exception
            MessageBox.Show(String.Format("Errore durante l'apertura: {0}", ex.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnn.Close() ' Usa Finally per garantire la chiusura della connessione.
        End Try
        ' The caller gets this same instance even after an error, holding whatever was loaded
        ' before the exception.
        Return Me
    End Function

    Public Overrides Async Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)
        ' Apri la connessione.
        Await cnn.OpenAsync()
        Dim FrmMain As FrmMainPan = FrmMainPan

        Try
            ' Esegui operazioni asincrone o sincrone senza bloccare l'UI
            Await Task.Run(Sub()
                               Anagr.Apri(cnn)
                               ' The SQLite path reads the prog row through the IDataReader
                               ' overload, then the user climate as the OleDb Apri does.
                               Dim Cmd As New SQLiteCommand("SELECT * FROM prog", cnn)
                               Dim DR As SQLiteDataReader = Cmd.ExecuteReader
                               ' Read is called once, so only the first row of prog is used.
                               DR.Read()
                               Apri(DR)
                               DR.Close()
                               If Clima.IndNorma < 0 Then
                                   Dim ID As Integer = Clima.ID
                                   Cmd.CommandText = "SELECT COUNT(*) FROM datiOrari WHERE IDloc=@IDloc"
                                   Cmd.Parameters.AddWithValue("@IDloc", ID)
                                   Clima = CreaClima(Convert.ToInt32(Cmd.ExecuteScalar()) > 0)
                                   ' Clearing the parameters lets the same command run the
                                   ' parameterless structure query afterwards.
                                   Cmd.Parameters.Clear()
                                   Clima.ApriUte(cnn, ID)
                               End If
                               CondInt.Apri(cnn, 0)

                               ' Structures are loaded inline, the same way ApriPareti does on the
                               ' OleDb path.
                               Cmd.CommandText = "SELECT * FROM pareti ORDER BY IDpar"
                               DR = Cmd.ExecuteReader
                               Do While DR.Read
                                   Dim par = New ClsParetePan
                                   par.Apri(cnn, "pareti", "paretiMat", 0, CInt(DR("IDpar")), "")
                                   Pareti.Add(par)
                               Loop
                               DR.Close()
                           End Sub).ConfigureAwait(False)

        Catch ex As Exception
            MessageBox.Show(String.Format("Errore durante l'apertura: {0}", ex.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnn.Close() ' Usa Finally per garantire la chiusura della connessione.
        End Try
        Return Me
    End Function

End Class
