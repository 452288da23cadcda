' Builds a MigraDoc report on a building project and its wall structures, shows it in an embedded
' page preview, and saves it as RTF or PDF. A caller fills bSelRel with section keys and sets
' parete, then calls CreaDocProg. That method creates the document, styles, single section and
' title table. It runs the project-level writers once, then the per-structure writers once for
' each structure. Each writer is looked up in dictArgRel. All writers append to the shared sec
' field and read the shared parete field, and several embed PNG files written to the temp folder
' by path. MostraDoc then adds the footer and hands the document to the preview as DDL text, and
' the navigation handlers keep txtPag in step with the shown page.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.IO
Imports MigraDoc.RtfRendering
Imports MigraDoc.Rendering.Forms
Imports It.Zenvozo.Base
Imports System.Windows
Imports MigraDoc.Rendering
Imports MigraDoc.DocumentObjectModel.Tables

Public Class FrmRtfRep

    ''' <summary>
    ''' Preview control that shows the finished report. It is docked into PnlView by the constructor
    ''' and is the document source for both export buttons.
    ''' </summary>
    Public view As New MigraDoc.Rendering.Forms.DocumentPreview
    Dim fFoto As String
    ''' <summary>
    ''' Maps each report section key to its writer. The position of a key in this list decides where
    ''' the section goes. Keys at positions 0–5 (DatiProg to ElencoPar) are written once per report.
    ''' Keys at position 6 and later are written once per structure. New keys must be inserted on
    ''' the correct side of that boundary.
    ''' </summary>
    Private ReadOnly dictArgRel As New Dictionary(Of String, Action) From {
            {"DatiProg", AddressOf ScriviDatiProg},
            {"DatiEdif", AddressOf ScriviDatiEdif},
            {"Legenda", AddressOf ScriviLegenda},
            {"Clima", AddressOf ScriviClima},
            {"ClimaInt", AddressOf ScriviClimaInt},
            {"ElencoPar", AddressOf ScriviElencoPar},
            {"DettaglioPar", AddressOf ScriviDettaglioPar},
            {"Ulim", AddressOf ScriviUlim},
            {"Muffa", AddressOf ScriviMuffa},
            {"Cond", AddressOf ScriviCond},
            {"VapOra", AddressOf ScriviVapOra},
            {"Asciug", AddressOf ScriviAsciug},
            {"Tempest", AddressOf ScriviTempest}
            }
    ''' <summary>
    ''' Section keys chosen by the caller, in the order they are written. Every entry must be a key
    ''' of dictArgRel, since CreaDocProg indexes the dictionary with it directly.
    ''' </summary>
    Public bSelRel As List(Of String)
    ''' <summary>
    ''' Structure the per-structure writers report on. If it is not an item of Prog.Pareti,
    ''' CreaDocProg produces the whole-project report and reassigns this field to each flagged
    ''' structure in turn.
    ''' </summary>
    Public parete As ClsParetePan
    ''' <summary>
    ''' The one section of the document being built. Every Scrivi writer and the footer append to
    ''' it, so it must be set by CreaDocProg before any of them runs.
    ''' </summary>
    Private sec As Section

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
        ' The preview takes the panel's current size and anchors to all four sides, so it resizes
        ' together with PnlView.
        With view
            .Height = PnlView.Height
            .Width = PnlView.Width
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With
        PnlView.Controls.Add(view)
    End Sub
    ''' <summary>
    ''' Final step of CreaDocProg: adds the footer, loads the document into the preview, fits it,
    ''' shows the total page count and moves to the first page.
    ''' </summary>
    Private Sub MostraDoc(doc As Document)
        DefinisciPieDiPagina(doc)
        With view
            ' The preview receives the document as DDL text rather than as the object, so later
            ' changes to doc do not reach the preview. The export buttons work from view.Document.
            .Ddl = DdlWriter.WriteToString(doc)
            .Zoom = Zoom.BestFit
            ' Read after Ddl has been assigned, so the count belongs to the document just loaded.
            lblPagTot.Text = "/ " & .PageCount
            .FirstPage()
            ' Setting txtPag.Text raises TxtPag_TextChanged, which sets view.Page to this same
            ' value.
            txtPag.Text = .Page.ToString
        End With
    End Sub

    ''' <summary>
    ''' Builds the whole report from bSelRel and parete. The order of work is: styles first, then
    ''' the section, then a one-cell shaded title table, then the project-level sections, then the
    ''' per-structure sections, then the preview.
    ''' </summary>
    Public Sub CreaDocProg()
        Dim doc As New Document
        doc.UseCmykColor = True
        DefinisciStili(doc)
        ' Only section of the document. The footer added later is attached to it, so it appears on
        ' every page.
        sec = doc.AddSection

        Dim t As Table = sec.AddTable
        t.AddColumn("17cm").Shading.Color = ZenvozoGraf.lightGray
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = VerticalAlignment.Center
        With t.AddRow
            ' A parete that is not in Prog.Pareti (IndexOf returns -1) selects the whole-project
            ' title. A listed parete selects the single-structure title. The form caption changes
            ' to match.
            If Prog.Pareti.IndexOf(parete) = -1 Then
                .Cells(0).AddParagraph("RELAZIONE DI PROGETTO - ANALISI INVOLUCRO OPACO").Style = "Heading1"
                Text = "Relazione di progetto"
            Else
                .Cells(0).AddParagraph("RELAZIONE DI PROGETTO - ANALISI SINGOLA STRUTTURA").Style = "Heading1"
                Text = "Relazione"
            End If
        End With
        sec.AddParagraph()

        ' First pass: only keys at dictionary positions 0–5. This relies on the keys enumerating
        ' in the order they were added. Each writer runs on the form's thread through
        ' Control.Invoke.
        For Each arg As String In bSelRel
            If dictArgRel.Keys.ToList.IndexOf(arg) < 6 Then
                Invoke(dictArgRel(arg))
            End If
        Next


        ' Counts the structures as they are written, so that "Struttura 1", "Struttura 2"… follow
        ' the same order and numbering as the list in ScriviElencoPar, which filters Prog.Pareti
        ' the same way.
        Dim k As Integer
        If Prog.Pareti.IndexOf(parete) = -1 Then
            ' Only structures with bRel set appear. For each one, every per-structure key in
            ' bSelRel is written, in bSelRel order, under the structure's heading.
            For Each p As ClsParetePan In Prog.Pareti.Where(Function(x) x.bRel)
                k += 1
                sec.AddParagraph("Struttura " & k.ToString & ": " & p.descr).Style = "Heading3"
                ' The per-structure writers take no arguments and read the field. Setting parete
                ' here is what points them at the current structure. After the loop, the field is
                ' left on the last flagged structure.
                parete = p
                For Each arg As String In bSelRel
                    If dictArgRel.Keys.ToList.IndexOf(arg) >= 6 Then
                        Invoke(dictArgRel(arg))
                    End If
                Next
            Next
        Else
            ' Single-structure report: one heading, then the per-structure sections for parete
            ' alone.
            sec.AddParagraph("Struttura: " & parete.descr).Style = "Heading3"
            For Each arg As String In bSelRel
                If dictArgRel.Keys.ToList.IndexOf(arg) >= 6 Then
                    Invoke(dictArgRel(arg))
                End If
            Next
        End If

        MostraDoc(doc)
    End Sub

    ''' <summary>
    ''' Writes the project identity table. Its seven rows are created first and then filled by row
    ''' index.
    ''' </summary>
    Private Sub ScriviDatiProg()
        sec.AddParagraph()
        sec.AddParagraph("DATI DEL PROGETTO", "Heading2")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("5.5cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("11.5cm")
            ' Seven rows, 0 to 6, one per label below. Adding a field means raising this bound and
            ' adding a matching pair of cell assignments.
            For k As Integer = 0 To 6
                .AddRow()
            Next
            .Cells(0, 0).AddParagraph("Nome del progetto")
            .Cells(0, 1).AddParagraph(Prog.Descr)
            .Cells(1, 0).AddParagraph("Committente")
            .Cells(1, 1).AddParagraph(Prog.Anagr.committente)
            .Cells(2, 0).AddParagraph("Indirizzo")
            .Cells(2, 1).AddParagraph(Prog.Anagr.indirizzo)
            .Cells(3, 0).AddParagraph("Telefono")
            .Cells(3, 1).AddParagraph(Prog.Anagr.telefono)
            .Cells(4, 0).AddParagraph("E-mail")
            .Cells(4, 1).AddParagraph(Prog.Anagr.email)
            .Cells(5, 0).AddParagraph("Calcolo eseguito da")
            .Cells(5, 1).AddParagraph(Prog.Anagr.esecutore)
            .Cells(6, 0).AddParagraph("Commento")
            .Cells(6, 1).AddParagraph(Prog.Anagr.commento)
        End With
        ' The page break is left to ScriviDatiEdif when that section is also selected, so project
        ' and building data share a page.
        If Not bSelRel.Contains("DatiEdif") Then
            sec.AddParagraph()
            sec.AddPageBreak()
        End If
    End Sub
    ''' <summary>
    ''' Writes the building data table and, unless TipoInterv is 3, a comparison table of reference
    ''' or limit transmittances for roofs, walls and floors.
    ''' </summary>
    Private Sub ScriviDatiEdif()
        sec.AddParagraph()
        sec.AddParagraph("DATI DELL'EDIFICIO", "Heading2")
        Dim tEdif As Table = sec.AddTable
        With tEdif
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("5.5cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("11.5cm")
            With .AddRow
                .Cells(0).AddParagraph("Tipologia di intervento")
                .Cells(1).AddParagraph(TipoProgDescr(Prog.TipoInterv))
            End With
            ' The tax-deduction row appears only when TipoInterv is above 0. Example: TipoInterv 0
            ' gives type, use and climate-zone rows only.
            If Prog.TipoInterv > 0 Then
                With .AddRow
                    .Cells(0).AddParagraph("Detrazioni fiscali")
                    If Prog.Bdetr Then
                        .Cells(1).AddParagraph("Sì")
                    Else
                        .Cells(1).AddParagraph("No")
                    End If
                End With
            End If

            With .AddRow
                .Cells(0).AddParagraph("Destinazione d'uso")
                ' PeriodoLim returns a pair: its Key is the use description, and its Value is
                ' indexed by AnnoLim in the date row below.
                .Cells(1).AddParagraph(PeriodoLim(Prog.DestUsoIsPriv).Key)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Zona climatica")
                .Cells(1).AddParagraph(Prog.Clima.Zc)
            End With
        End With
        sec.AddParagraph()

        ' For TipoInterv 3, no date row, no threshold table and no page break are written, so the
        ' next section follows on the same page.
        If Prog.TipoInterv <> 3 Then
            ' This row goes into tEdif, the first table, even though an empty paragraph was
            ' already added after it. The table is only rendered later, so the row still appears
            ' at its end.
            With tEdif.AddRow
                .Cells(0).AddParagraph("Data di richiesta titolo abilitativo")
                .Cells(1).AddParagraph(PeriodoLim(Prog.DestUsoIsPriv).Value(Prog.AnnoLim))
            End With
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .AddColumn("5.5cm").Shading.Color = ZenvozoGraf.lightGray
                .Columns(0).Format.Alignment = ParagraphAlignment.Left
                .AddColumn("3.83cm")
                .AddColumn("3.83cm")
                .AddColumn("3.83cm")
                With .AddRow
                    .Shading.Color = ZenvozoGraf.lightGray
                    .Cells(1).AddParagraph("Coperture")
                    .Cells(2).AddParagraph("Pareti")
                    .Cells(3).AddParagraph("Pavimenti")
                End With
                With .AddRow
                    ' TipoInterv 0 or 1 shows the reference-building Urif values. Higher values
                    ' show the minimum-requirement Um limits. The same split chooses Urif or Ulim
                    ' in ScriviUlim.
                    If Prog.TipoInterv < 2 Then
                        .Cells(0).AddParagraph("Trasmittanza dell'edificio di riferimento Urif [W/m²K]")
                        ' k = 0, 1, 2 fills the Coperture, Pareti and Pavimenti columns in that
                        ' order. The first argument of DefUrif and DefUlim follows the same order.
                        For k As Integer = 0 To 2
                            .Cells(k + 1).AddParagraph(DefUrif(k, Prog.Clima.Zc, PeriodoUrif(Prog.DestUsoIsPriv, Prog.AnnoLim, Prog.Clima.Regione)).ToString("0.00"))
                        Next
                    Else
                        .Cells(0).AddParagraph("Trasmittanza massima requisiti minimi Um [W/m²K]")
                        For k As Integer = 0 To 2
                            .Cells(k + 1).AddParagraph(DefUlim(k, Prog.Clima.Zc, PeriodoUlim(Prog.DestUsoIsPriv, Prog.AnnoLim, Prog.Clima.Regione, False)).ToString("0.00"))
                        Next
                    End If
                End With
                ' Example: TipoInterv 2 gives an Um row and an Ubonus row, while TipoInterv 0
                ' gives a Urif row only.
                If Prog.TipoInterv > 0 Then
                    With .AddRow
                        .Cells(0).AddParagraph("Trasmittanza massima detrazioni fiscali Ubonus [W/m²K]")
                        For k As Integer = 0 To 2
                            .Cells(k + 1).AddParagraph(DefUdetr(k, Prog.Clima.Zc, PeriodoUdetr(Prog.AnnoLim)).ToString("0.00"))
                        Next
                    End With
                End If
            End With
            sec.AddParagraph()
            sec.AddPageBreak()
        End If
    End Sub
    ''' <summary>
    ''' Writes the symbol legend from the "legenda" DataTable by fixed row positions. Table row r
    ''' shows data row r − 1, so the layout depends on the table's row order.
    ''' </summary>
    Private Sub ScriviLegenda()
        ' Rows are read from the DataTable itself, not from its DefaultView, so the RowFilter set
        ' by ScriviClimaInt and ScriviMuffa does not change what is read here.
        Dim legTable As DataTable = dsZenvozo.Tables.Item("legenda")

        sec.AddParagraph("ELENCO DEI SIMBOLI", "Heading2")

        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
            .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center

            .AddRow()
            With .Rows(0)
                .Shading.Color = ZenvozoGraf.lightGray
                .Format.Alignment = ParagraphAlignment.Center
            End With
            ' Header texts are the names of data columns 1–3. Data column 0 is not shown.
            For c As Integer = 0 To 2
                .Rows(0).Cells(c).AddParagraph(legTable.Columns(c + 1).ColumnName)
            Next
            ' Table rows 1–21 show data rows 0–20. The symbol is written in the row's own font,
            ' followed by the subscript in Arial.
            For row As Integer = 1 To 21
                .AddRow()
                .Cells(row, 0).AddParagraph(legTable(row - 1).Item("Grandezza").ToString)
                ' The second AddFormattedText is called on the returned FormattedText, so the
                ' subscript is nested inside the symbol's run, not added beside it.
                .Cells(row, 1).AddParagraph.AddFormattedText(legTable(row - 1).Item("Simbolo").ToString,
                                                        New Font(legTable(row - 1).Item("Font").ToString)
                                                        ). _
                                                         AddFormattedText(legTable(row - 1).Item("Pedice").ToString,
                                                        New Font("Arial") With {.Subscript = True})
                .Cells(row, 2).AddParagraph(legTable(row - 1).Item("Unità di misura").ToString)
            Next
            'formule
            .AddRow()
            ' Table row 22, added just above, is left empty as a separator. Rows 23–27 show data
            ' rows 22–26, so data row 21 is not read. These rows take their glyph from the Unicode
            ' column instead of the Simbolo column.
            For row As Integer = 23 To 27
                .AddRow()
                .Cells(row, 0).AddParagraph(legTable(row - 1).Item("Grandezza").ToString)
                ' Color.FromName takes a named colour from the data. Its R, G, B parts are copied
                ' into a MigraDoc colour because the two libraries use different colour types.
                Dim c As System.Drawing.Color = System.Drawing.Color.FromName(legTable(row - 1).Item("Colore").ToString)
                .Cells(row, 1).AddParagraph.AddFormattedText(ChrW(legTable(row - 1).Item("Unicode")),
                                                        New Font(legTable(row - 1).Item("Font").ToString) With
                                                        {.Color = Color.FromRgb(c.R, c.G, c.B)}
                                                        )
                .Cells(row, 2).AddParagraph(legTable(row - 1).Item("Unità di misura").ToString)
            Next
            ' Rows 12 and 22 have their borders removed and their shading cleared. This overrides
            ' the grey shading that column 0 gives every other row.
            .Rows(12).Borders.Width = 0
            .Rows(12).Shading.Color = Colors.Transparent
            .Rows(22).Borders.Width = 0
            .Rows(22).Shading.Color = Colors.Transparent
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub


    ''' <summary>
    ''' Writes the outdoor climate data: a key/value table, then a monthly table of outdoor
    ''' conditions and of radiation on nine exposures.
    ''' </summary>
    Private Sub ScriviClima()
        Dim legTable As DataTable = dsZenvozo.Tables.Item("legenda")
        sec.AddParagraph("DATI CLIMATICI ESTERNI", "Heading2")
        Dim cl As ClsClima = Prog.Clima
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Cells(0).AddParagraph("Provincia di appartenenza")
                ' The province name is converted to proper case for display, while the province
                ' code is shown as stored.
                .Cells(1).AddParagraph(cl.Sigla & " - " & StrConv(cl.Prov, VbStrConv.ProperCase))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Comune di")
                .Cells(1).AddParagraph(cl.Comune)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Provincia di riferimento per il calcolo dei dati climatici")
                .Cells(1).AddParagraph(cl.SiglaRif)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Latitudine")
                .Cells(1).AddParagraph(cl.LatGr.ToString & "° " & cl.LatMin.ToString & "'")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Longitudine")
                .Cells(1).AddParagraph(cl.LongGr.ToString & "° " & cl.LongMin.ToString & "'")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Altitudine s.l.m. [m]")
                .Cells(1).AddParagraph(cl.Alt.ToString)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Temperatura di progetto [°C]")
                .Cells(1).AddParagraph(cl.Tprog.ToString("0.0"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Temperatura media annuale [°C]")
                .Cells(1).AddParagraph(cl.Tme.ToString("0.0"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Temperatura media stagione di riscaldamento [°C]")
                .Cells(1).AddParagraph(cl.TmeRisc.ToString("0.0"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fonte dei dati climatici")
                ' Each source field treats 1 as the newer standard and any other value as the
                ' older source. The gradi-giorno fallback names a different source than the
                ' climate-data fallback.
                If Prog.Clima.IndNorma = 1 Then
                    .Cells(1).AddParagraph("UNI 10349:2016")
                Else
                    .Cells(1).AddParagraph("UNI 10349:1994")
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Gradi giorno")
                .Cells(1).AddParagraph(cl.GG.ToString)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fonte dei gradi giorno")
                If Prog.Clima.IndGG = 1 Then
                    .Cells(1).AddParagraph("UNI 10349:2016")
                Else
                    .Cells(1).AddParagraph("DPR 412/93")
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Zona climatica")
                .Cells(1).AddParagraph(cl.Zc)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Densità dell'aria [kg/m]")
                .Cells(1).AddParagraph(cl.RhoA.ToString("0.000"))
            End With

            With .AddRow
                .Cells(0).AddParagraph("Durata della stagione di riscaldamento [giorni]")
                .Cells(1).AddParagraph(cl.Drisc.ToString)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Irradianza media del mese di massima insolazione [W/m]")
                .Cells(1).AddParagraph(cl.Ims.ToString("0.0"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Velocità del vento media annuale [m/s]")
                .Cells(1).AddParagraph(cl.VventM.ToString("0.0"))
            End With
        End With

        sec.AddParagraph()
        ' A 2 cm month column plus twelve 1.25 cm columns gives 17 cm. This matches the width of
        ' the other report tables.
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("2cm").Shading.Color = ZenvozoGraf.lightGray
            For k As Integer = 0 To 11
                .AddColumn("1.25cm").Format.Alignment = ParagraphAlignment.Center
            Next

            ' First header row: cells 0–3 merge into one blank block, and cells 4–12 merge under
            ' the radiation caption, so only nine data columns carry the caption.
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                .Cells(0).MergeRight = 3
                .Cells(4).AddParagraph("Irradiazione mensile [kWh/m²]")
                .Cells(4).MergeRight = 8
            End With
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                ' Symbols for columns 1–3 come from legenda data rows 0–2, with the unit on a new
                ' line in plain Arial.
                For k As Integer = 1 To 3
                    .Cells(k).AddParagraph.AddFormattedText(legTable(k - 1).Item("Simbolo").ToString,
                                                        New Font(legTable(k - 1).Item("Font").ToString)).
                                                         AddFormattedText(legTable(k - 1).Item("Pedice").ToString,
                                                        New Font("Arial") With {.Subscript = True}
                                                         ).AddFormattedText(vbCrLf & "[" & legTable(k - 1).Item("Unità di misura").ToString & "]",
                                                        New Font("Arial") With {.Subscript = False})
                Next
                .Cells(4).AddParagraph("Oriz.")
                .Cells(5).AddParagraph("S")
                .Cells(6).AddParagraph("SE")
                .Cells(7).AddParagraph("E")
                .Cells(8).AddParagraph("NE")
                .Cells(9).AddParagraph("N")
                .Cells(10).AddParagraph("NO")
                .Cells(11).AddParagraph("O")
                .Cells(12).AddParagraph("SO")
            End With

            ' One row per month, 1 to 12. Relative humidity is stored as a fraction and shown
            ' ×100. Example: 0.654 becomes "65.4".
            For nMese As Integer = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(Mese(nMese))
                    .Cells(1).AddParagraph(cl.Te(nMese).ToString("0.0"))
                    .Cells(2).AddParagraph(cl.Press(nMese).ToString("0"))
                    .Cells(3).AddParagraph((cl.Urel(nMese) * 100).ToString("0.0"))
                    For k As Integer = 0 To 8
                        ' Irr holds a per-day value for month and exposure k (0 horizontal, then
                        ' the eight compass points in header order). Multiplying by the days in
                        ' the month gives the monthly total in the header unit. Example: 3.0 × 31
                        ' = "93.0".
                        .Cells(4 + k).AddParagraph((GiorniMese(nMese) * cl.Irr(nMese, k)).ToString("0.0"))
                    Next
                End With

            Next
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Writes the indoor climate summary and the monthly indoor conditions table, including the
    ''' temperature factors for the 80 % and 100 % thresholds. If any factor reaches 1, it adds a
    ''' ventilation note.
    ''' </summary>
    Private Sub ScriviClimaInt()
        Dim legtView As DataView = dsZenvozo.Tables.Item("legenda").DefaultView
        ' The filter keeps IDs 1, 2 and 4–11. If each of those IDs occurs once, that is ten rows,
        ' one per data column below. The filter stays on the shared DefaultView until ScriviMuffa
        ' replaces it.
        legtView.RowFilter = "ID>0 AND ID<12 AND ID<>3"
        legtView.Sort = "ID asc"

        sec.AddParagraph("DATI CLIMATICI INTERNI", "Heading2")
        Dim ci As ClsCondSup = Prog.CondInt
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Cells(0).AddParagraph("Mese critico per la condensa")
                ' A critical-month index of 0 means none was found. The resistance rows then print
                ' "---", as they also do when the stored minimum is negative.
                .Cells(1).AddParagraph(Mese(ci.IndMese100))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Resistenza minima per evitare condensa [m²K/W]")
                If (ci.ResMin100 < 0 Or ci.IndMese100 = 0) Then
                    .Cells(1).AddParagraph("---")
                Else
                    .Cells(1).AddParagraph(ci.ResMin100.ToString("0.000"))
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Mese critico per il rischio muffa")
                .Cells(1).AddParagraph(Mese(ci.IndMese80))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Resistenza minima per evitare rischio muffa [m²K/W]")
                If (ci.ResMin80 < 0 Or ci.IndMese80 = 0) Then
                    .Cells(1).AddParagraph("---")
                Else
                    .Cells(1).AddParagraph(ci.ResMin80.ToString("0.000"))
                End If
            End With
        End With

        sec.AddParagraph()
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("2cm").Shading.Color = ZenvozoGraf.lightGray
            ' A 2 cm month column plus ten 1.5 cm columns gives 17 cm.
            For k As Integer = 1 To 10
                .AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Center
            Next
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                For k As Integer = 1 To 10
                    .Cells(k).AddParagraph.AddFormattedText(legtView(k - 1).Item("Simbolo").ToString,
                                                        New Font(legtView(k - 1).Item("Font").ToString)).
                                                         AddFormattedText(legtView(k - 1).Item("Pedice").ToString,
                                                        New Font("Arial") With {.Subscript = True}
                                                         ).AddFormattedText(vbCrLf & "[" & legtView(k - 1).Item("Unità di misura").ToString & "]",
                                                        New Font("Arial") With {.Subscript = False})
                Next
            End With
            ' Becomes True if any month, for either threshold, has a shown temperature factor of 1
            ' or more. It decides whether the explanatory note is printed once below the table.
            Dim attenzParr As Boolean = False
            For nMese As Integer = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(Mese(nMese))
                    .Cells(1).AddParagraph(Prog.Clima.Te(nMese).ToString("0.0"))
                    .Cells(2).AddParagraph(Prog.Clima.Press(nMese).ToString("0"))
                    .Cells(3).AddParagraph(ci.Ti(nMese).ToString("0.0"))
                    .Cells(4).AddParagraph(ci.Pi(nMese).ToString("0"))
                    .Cells(5).AddParagraph((100 * ci.URi(nMese)).ToString("0.0"))
                    .Cells(6).AddParagraph(ci.Psat80(nMese).ToString("0"))
                    .Cells(7).AddParagraph(ci.TsupMin80(nMese).ToString("0.0"))
                    .Cells(8).AddParagraph(ci.TsupMin100(nMese).ToString("0.0"))
                    ' Factors outside the open range (−1000, 1000) are shown as "-" instead of a
                    ' number. Example: 0.742 is printed as "0.742", and 1.05 is printed as
                    ' "1.050*".
                    If ci.FattTemp80(nMese) > -1000 And ci.FattTemp80(nMese) < 1000 Then
                        .Cells(9).AddParagraph(ci.FattTemp80(nMese).ToString("0.000"))
                        ' The asterisk is appended to the cell's first paragraph, so it sits on
                        ' the same line as the value.
                        If ci.FattTemp80(nMese) >= 1 Then
                            .Cells(9).Elements.OfType(Of Paragraph).First.AddFormattedText("*")
                            attenzParr = True
                        End If
                    Else
                        .Cells(9).AddParagraph("-")
                    End If
                    If ci.FattTemp100(nMese) > -1000 And ci.FattTemp100(nMese) < 1000 Then
                        .Cells(10).AddParagraph(ci.FattTemp100(nMese).ToString("0.000"))
                        If ci.FattTemp100(nMese) >= 1 Then
                            .Cells(10).Elements.OfType(Of Paragraph).First.AddFormattedText("*")
                            attenzParr = True
                        End If
                    Else
                        .Cells(10).AddParagraph("-")
                    End If
                End With
            Next

            ' Both note paragraphs are added inside the table's With block but go to sec, so they
            ' follow the table.
            If attenzParr Then
                sec.AddParagraph("*La combinazione dei valori di temperatura e umidità porta ad un fattore di temperatura maggiore di 1. Pertanto non è possibile risolvere il problema " _
                                 & "del rischio di formazione di muffa attraverso il solo isolamento termico della stratigrafia, ma occorre agire sull'umidità degli ambienti intern" _
                                  & "i attraverso una corretta progettazione dei ricambi d'aria.")
                sec.AddParagraph("In questo caso il calcolo è condotto con le condizioni climatiche del secondo mese più critico (con fattore di temperatura minore di 1). Consigliamo di " _
                                 & "porre attenzione alla ventilazione dei locali interni.")
            End If
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Lists every structure flagged bRel with its type, description, steady-state U and periodic
    ''' Yie. The numbering matches the structure headings written by CreaDocProg.
    ''' </summary>
    Private Sub ScriviElencoPar()
        sec.AddParagraph("ELENCO STRUTTURE", "Heading2")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .AddColumn("1cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("4cm").Format.Alignment = ParagraphAlignment.Left
            .AddColumn("6cm").Format.Alignment = ParagraphAlignment.Left
            .AddColumn("3cm")
            .AddColumn("3cm")
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                .Cells(1).AddParagraph("Tipo")
                .Cells(2).AddParagraph("Descrizione")
                .Cells(3).AddParagraph("Trasmittanza stazionaria [W/m²K]")
                .Cells(4).AddParagraph("Trasmittanza periodica [W/m²K]")
            End With
            Dim np As Integer
            ' Same filter and order as the per-structure loop in CreaDocProg, which keeps np
            ' aligned with "Struttura k".
            For Each p As ClsParetePan In Prog.Pareti.Where(Function(x) x.bRel)
                np += 1
                With .AddRow
                    .Cells(0).AddParagraph(np.ToString)
                    .Cells(1).AddParagraph(p.OrientDescr)
                    .Cells(2).AddParagraph(p.descr)
                    .Cells(3).AddParagraph(p.U.ToString("0.000"))
                    .Cells(4).AddParagraph(p.Yie.ToString("0.000"))
                End With
            Next
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Delegates the structure detail to the structure itself, passing the shared section and the
    ''' structure's position in Prog.Pareti.
    ''' </summary>
    Private Sub ScriviDettaglioPar()
        sec.AddParagraph()
        sec.AddParagraph("Dettaglio struttura", "Heading4")
        parete.ScriviPar(sec, Prog.Pareti.IndexOf(parete), 0)
    End Sub
    ''' <summary>
    ''' Writes the transmittance checks for parete. Rows are addressed by index, so the conditional
    ''' rows must be added in the same order their indices assume.
    ''' </summary>
    Private Sub ScriviUlim()
        sec.AddParagraph("Verifiche trasmittanze", "Heading4")
        sec.AddParagraph.AddFormattedText("Trasmittanza termica stazionaria", TextFormat.Italic)
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("12.25cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            ' Row 0: local irradiance, followed by whether it lies below or at/above 290 W/m². The
            ' same 290 threshold selects the cases of the periodic and mass checks below.
            .AddRow()
            .Cells(0, 0).AddParagraph("Irradianza max nella località [W/m²]")
            .Cells(0, 1).AddParagraph(Prog.Clima.Ims.ToString("0.0"))
            If Prog.Clima.Ims < 290 Then
                .Cells(0, 1).Elements.OfType(Of Paragraph).First.AddText(" < 290")
            Else
                .Cells(0, 1).Elements.OfType(Of Paragraph).First.AddText(" ≥ 290")
            End If
            .AddRow()
            .Cells(1, 0).AddParagraph("Trasmittanza di progetto [W/m²K]")
            .Cells(1, 1).AddParagraph(parete.UConfr.ToString("0.000"))

            Dim captU As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font)
            ' Rows 2–3 exist only when TipoInterv is below 3. For 0 or 1 the design U is compared
            ' with Urif, otherwise with Ulim.
            If Prog.TipoInterv < 3 Then
                .AddRow()
                .Cells(2, 0).AddParagraph("Trasmittanza limite requisiti minimi [W/m²K]")

                If Prog.TipoInterv <= 1 Then
                    .Cells(2, 1).AddParagraph(parete.Urif.ToString("0.00"))
                    ' Convert.ToByte turns the Boolean outcome into 1 for True and 0 for False.
                    ' SetComparisonResult returns the glyph character, colour and font for that
                    ' code.
                    captU = SetComparisonResult(Convert.ToByte(parete.UConfr <= parete.Urif))
                Else
                    .Cells(2, 1).AddParagraph(parete.Ulim.ToString("0.00"))
                    captU = SetComparisonResult(Convert.ToByte(parete.UConfr <= parete.Ulim))
                End If
                .AddRow()
                .Cells(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi), senza ponti termici")
                ' A second glyph, SetComparisonResult(4), is always appended in orange after the
                ' pass/fail glyph. The row text says the check excludes thermal bridges.
                .Cells(3, 1).AddParagraph.AddFormattedText(captU.Item1, New Font(captU.Item3.OriginalFontName) With {.Color = Color.FromRgb(captU.Item2.R, captU.Item2.G, captU.Item2.B)}).
                 AddFormattedText(SetComparisonResult(4).Item1, New Font(SetComparisonResult(4).Item3.OriginalFontName) With {.Color = Colors.Orange})

                ' Rows 4 and 5 are both added before either is filled, so they can be addressed by
                ' index. The deduction check uses a strict comparison, UConfr < Udetr, while the
                ' minimum-requirement check allows equality.
                If Prog.Bdetr = 1 Then
                    .AddRow()
                    .AddRow()
                    .Cells(4, 0).AddParagraph("Trasmittanza limite per accedere alle detrazioni [W/m²K]")
                    .Cells(5, 0).AddParagraph("Verifica limite trasmittanza (detrazioni)")
                    .Cells(4, 1).AddParagraph(parete.Udetr.ToString("0.00"))
                    captU = SetComparisonResult(Convert.ToByte(parete.UConfr < parete.Udetr))
                    .Cells(5, 1).AddParagraph.AddFormattedText(captU.Item1, New Font(captU.Item3.OriginalFontName) With {.Color = Color.FromRgb(captU.Item2.R, captU.Item2.G, captU.Item2.B)})
                End If
            End If

        End With
        sec.AddParagraph()
        sec.AddParagraph.AddFormattedText("Trasmittanza termica periodica e verifiche inerziali", TextFormat.Italic)
        ' Second table: five fixed rows for periodic transmittance and surface mass. A sixth row
        ' is added only in the case described below.
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("12.25cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            For k As Integer = 0 To 4
                .AddRow()
            Next
            .Cells(0, 0).AddParagraph("Trasmittanza periodica di progetto [W/m²K]")
            .Cells(1, 0).AddParagraph("Trasmittanza periodica limite requisiti minimi [W/m²K]")
            .Cells(2, 0).AddParagraph("Verifica limite trasmittanza periodica (requisiti minimi)")
            .Cells(3, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
            .Cells(4, 0).AddParagraph("Massa superificiale limite requisiti minimi [kg/m²]")
            .Cells(0, 1).AddParagraph(parete.Yie.ToString("0.000"))
            .Cells(1, 1).AddParagraph(parete.Ylim.ToString("0.000"))
            ' Pass requires Yie strictly below Ylim. Equal values fail.
            Dim captU As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font) = SetComparisonResult(Convert.ToByte(parete.Yie < parete.Ylim))
            .Cells(2, 1).AddParagraph.AddFormattedText(captU.Item1, New Font(captU.Item3.OriginalFontName) With {.Color = Color.FromRgb(captU.Item2.R, captU.Item2.G, captU.Item2.B)})
            .Cells(3, 1).AddParagraph(parete.MassaSupInt.ToString("0.0"))

            ' The surface-mass limit is written as text, and the same 230 is hard-coded in the
            ' comparisons below, so both must be changed together.
            .Cells(4, 1).AddParagraph("230")

            ' Purple glyph that may be added to both the periodic-transmittance cell and the mass
            ' cell. Each cell receives its own Clone of this FormattedText.
            Dim capt As New FormattedText
            capt.AddFormattedText(SetComparisonResult(2).Item1, New Font(SetComparisonResult(2).Item3.OriginalFontName) With {.Color = Colors.Purple})
            ' With W meaning Orient > 0 and BsupE = 4, the mark goes on the periodic check when:
            ' Ims < 290; or Ims ≥ 290 and TipoInterv > 1; or Ims ≥ 290 and TipoInterv < 2 and
            ' either W holds with mass > 230 and Yie ≥ Ylim, or W fails with Orient ≠ 0. Example:
            ' Ims 300, TipoInterv 0, Orient 0 gives no mark.
            If Prog.Clima.Ims >= 290 And Prog.TipoInterv < 2 And ((parete.Orient > 0 _
                                                                And parete.BsupE = 4 _
                                                                And parete.MassaSupInt > 230 _
                                                                And parete.Yie >= parete.Ylim) _
                                                                Or Not ((parete.Orient > 0 And parete.BsupE = 4) Or parete.Orient = 0)) _
                                                                    OrElse (Prog.Clima.Ims >= 290 And Prog.TipoInterv > 1) _
                                                                    OrElse (Prog.Clima.Ims < 290) Then

                .Cells(2, 1).Elements.OfType(Of Paragraph).First.Add(capt.Clone)
            End If

            ' For any integer TipoInterv, the three negated clauses reduce to W alone. The
            ' mass-check row is therefore added only when Orient > 0 and BsupE = 4, whatever Ims
            ' and TipoInterv are.
            If Not (Prog.Clima.Ims >= 290 And Prog.TipoInterv < 2 And Not (parete.Orient > 0 And parete.BsupE = 4)) _
                AndAlso Not (Prog.Clima.Ims >= 290 And Prog.TipoInterv > 1 And Not (parete.Orient > 0 And parete.BsupE = 4)) _
                AndAlso Not (Prog.Clima.Ims < 290 And Not (parete.Orient > 0 And parete.BsupE = 4)) Then

                .AddRow()
                .Cells(5, 0).AddParagraph("Verifica limite massa superficiale (requisiti minimi)")

                ' Pass requires mass strictly above 230 kg/m². Exactly 230 fails.
                captU = SetComparisonResult(Convert.ToByte(parete.MassaSupInt > 230))
                .Cells(5, 1).AddParagraph.AddFormattedText(captU.Item1, New Font(captU.Item3.OriginalFontName) With {.Color = Color.FromRgb(captU.Item2.R, captU.Item2.G, captU.Item2.B)})

                ' W already holds here. The mark is added when Ims < 290, or when Ims ≥ 290 with
                ' TipoInterv > 1, or when Ims ≥ 290 with TipoInterv < 2, Yie < Ylim and mass ≤
                ' 230.
                If (Prog.Clima.Ims >= 290 And Prog.TipoInterv < 2 And (parete.Orient > 0 And parete.BsupE = 4 And parete.Yie < parete.Ylim And parete.MassaSupInt <= 230)) _
                    OrElse (Prog.Clima.Ims >= 290 And Prog.TipoInterv > 1 And (parete.Orient > 0 And parete.BsupE = 4)) _
                        OrElse (Prog.Clima.Ims < 290 And (parete.Orient > 0 And parete.BsupE = 4)) Then
                    .Cells(5, 1).Elements.OfType(Of Paragraph).First.Add(capt.Clone)
                End If

            End If
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Writes the surface hygrothermal checks for parete: monthly conditions, the environment
    ''' types, the monthly temperature factors, and a summary with pass/fail glyphs and the
    ''' element's thermal resistance.
    ''' </summary>
    Private Sub ScriviMuffa()
        Dim legtView As DataView = dsZenvozo.Tables.Item("legenda").DefaultView
        ' Keeps legend IDs 1–6 for the six condition columns. 3.5 cm + 6 × 2.25 cm gives 17 cm.
        legtView.RowFilter = "ID>0 AND ID<7"
        legtView.Sort = "ID asc"
        sec.AddParagraph("Verifiche igrotermiche superficiali", "Heading4")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("3.5cm").Shading.Color = ZenvozoGraf.lightGray
            For k As Integer = 1 To 6
                .AddColumn("2.25cm").Format.Alignment = ParagraphAlignment.Center
            Next
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                For k As Integer = 1 To 6
                    .Cells(k).AddParagraph.AddFormattedText(legtView(k - 1).Item("Simbolo").ToString,
                                                        New Font(legtView(k - 1).Item("Font").ToString)).
                                                         AddFormattedText(legtView(k - 1).Item("Pedice").ToString,
                                                        New Font("Arial") With {.Subscript = True}
                                                         ).AddFormattedText(vbCrLf & "[" & legtView(k - 1).Item("Unità di misura").ToString & "]",
                                                        New Font("Arial") With {.Subscript = False})
                Next
            End With
            For nMese As Integer = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(Mese(nMese))
                    .Cells(1).AddParagraph(parete.CondSup.Te(nMese).ToString("0.0"))
                    .Cells(2).AddParagraph(parete.CondSup.Pe(nMese).ToString("0"))
                    .Cells(3).AddParagraph((100 * parete.CondSup.URe(nMese)).ToString("0.0"))
                    .Cells(4).AddParagraph(parete.CondSup.Ti(nMese).ToString("0.0"))
                    .Cells(5).AddParagraph(parete.CondSup.Pi(nMese).ToString("0"))
                    .Cells(6).AddParagraph((100 * parete.CondSup.URi(nMese)).ToString("0.0"))
                End With
            Next
        End With

        With sec
            .AddParagraph("Ambiente interno: ").AddText(TipoAmbDescr(parete.BsupI))
            .AddParagraph("Ambiente esterno: ").AddText(TipoAmbDescr(parete.BsupE))
            ' Extra lines describing the unheated space are added only for an outer environment of
            ' type 1. TipoAmbConfDescr is indexed from zero, hence TipoAmbNrisc − 1.
            If parete.BsupE = 1 Then
                .AddParagraph(vbTab & TipoAmbConfDescr(parete.CondSup.TipoAmbNrisc - 1))
                .AddParagraph(vbTab & "btr = " & parete.CondSup.Btr)
            End If
            .AddParagraph()
        End With

        ' Switches the shared view to IDs 8–11 for the temperature-factor headers, after the first
        ' table has already been built from the previous filter.
        legtView.RowFilter = "ID>7 AND ID<12"
        legtView.Sort = "ID asc"

        sec.AddParagraph("Verifica del rischio di formazione di muffa superficiale e di condensa superficiale", "Heading4")

        sec.AddParagraph("Fattore di temperatura").Format.Font.Italic = True
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("2cm").Shading.Color = ZenvozoGraf.lightGray
            For k As Integer = 1 To 4
                .AddColumn("3.75cm").Format.Alignment = ParagraphAlignment.Center
            Next
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                .Cells(1).AddParagraph("Rischio formazione muffa")
                .Cells(1).MergeRight = 1
                .Cells(3).AddParagraph("Rischio condensa superficiale")
                .Cells(3).MergeRight = 1
            End With
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                Dim c As Integer = 1
                ' The order {1, 3, 2, 4} takes view rows 0, 2, 1, 3 into cells 1–4. Each merged
                ' heading (mould in cells 1–2, condensation in cells 3–4) therefore gets the right
                ' pair of symbols.
                For Each k As Integer In {1, 3, 2, 4}
                    .Cells(c).AddParagraph.AddFormattedText(legtView(k - 1).Item("Simbolo").ToString,
                                                        New Font(legtView(k - 1).Item("Font").ToString)).
                                                         AddFormattedText(legtView(k - 1).Item("Pedice").ToString,
                                                        New Font("Arial") With {.Subscript = True}
                                                         ).AddFormattedText(vbCrLf & "[" & legtView(k - 1).Item("Unità di misura").ToString & "]",
                                                        New Font("Arial") With {.Subscript = False})
                    c += 1
                Next
            End With

            For nMese As Integer = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(Mese(nMese))
                    ' The critical month of each check is shaded pale yellow in that check's two
                    ' cells. A month index of 0 matches no row, so nothing is shaded.
                    If nMese = parete.CondSup.IndMese80 Then
                        .Cells(1).Shading.Color = Colors.LightYellow
                        .Cells(2).Shading.Color = Colors.LightYellow
                    End If
                    If nMese = parete.CondSup.IndMese100 Then
                        .Cells(3).Shading.Color = Colors.LightYellow
                        .Cells(4).Shading.Color = Colors.LightYellow
                    End If
                    .Cells(1).AddParagraph(parete.CondSup.TsupMin80(nMese).ToString("0.0"))
                    ' Same display rule as ScriviClimaInt: values outside (−1000, 1000) show "-",
                    ' and values of 1 or more get an asterisk. No note paragraph is written here.
                    If parete.CondSup.FattTemp80(nMese) > -1000 And parete.CondSup.FattTemp80(nMese) < 1000 Then
                        .Cells(2).AddParagraph(parete.CondSup.FattTemp80(nMese).ToString("0.000"))
                        If parete.CondSup.FattTemp80(nMese) >= 1 Then
                            .Cells(2).Elements.OfType(Of Paragraph).First.AddText("*")
                        End If
                    Else
                        .Cells(2).AddParagraph("-")
                    End If
                    .Cells(3).AddParagraph(parete.CondSup.TsupMin100(nMese).ToString("0.0"))
                    If parete.CondSup.FattTemp100(nMese) > -1000 And parete.CondSup.FattTemp100(nMese) < 1000 Then
                        .Cells(4).AddParagraph(parete.CondSup.FattTemp100(nMese).ToString("0.000"))
                        If parete.CondSup.FattTemp100(nMese) >= 1 Then
                            .Cells(4).Elements.OfType(Of Paragraph).First.AddText("*")
                        End If
                    Else
                        .Cells(4).AddParagraph("-")
                    End If
                End With
            Next
        End With
        sec.AddParagraph()
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("8cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("4.5cm").Format.Alignment = ParagraphAlignment.Center
            .AddColumn("4.5cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                .Cells(1).AddParagraph("Rischio formazione muffa")
                .Cells(2).AddParagraph("Rischio condensa superficiale")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Mese critico")
                .Cells(1).AddParagraph(Mese(parete.CondSup.IndMese80))
                .Cells(2).AddParagraph(Mese(parete.CondSup.IndMese100))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fattore di temperatura")
                ' The maximum temperature factor is shown only when a critical month exists (index
                ' > 0). Otherwise "---" is shown.
                If parete.CondSup.IndMese80 > 0 Then
                    .Cells(1).AddParagraph(parete.CondSup.FrsiMax80.ToString("0.000"))
                Else
                    .Cells(1).AddParagraph("---")
                End If
                If parete.CondSup.IndMese100 > 0 Then
                    .Cells(2).AddParagraph(parete.CondSup.FrsiMax100.ToString("0.000"))
                Else
                    .Cells(2).AddParagraph("---")
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Resistenza minima accettabile [m²K/W]")
                If (parete.CondSup.ResMin80 < 0 Or parete.CondSup.IndMese80 = 0) Then
                    .Cells(1).AddParagraph("---")
                Else
                    .Cells(1).AddParagraph(parete.CondSup.ResMin80.ToString("0.000"))
                End If
                If (parete.CondSup.ResMin100 < 0 Or parete.CondSup.IndMese100 = 0) Then
                    .Cells(2).AddParagraph("---")
                Else
                    .Cells(2).AddParagraph(parete.CondSup.ResMin100.ToString("0.000"))
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Verifica limite")
                ' A zero BmuffaSup or BcondSup counts as a pass. The Boolean is turned into 1 or 0
                ' before being looked up.
                Dim capt As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font) = SetComparisonResult(Convert.ToByte(parete.BmuffaSup = 0))
                .Cells(1).AddParagraph.AddFormattedText(capt.Item1,
                                                                  New Font(capt.Item3.OriginalFontName) With
                                                                  {.Color = Color.FromRgb(capt.Item2.R,
                                                                   capt.Item2.G, capt.Item2.B)})
                capt = SetComparisonResult(Convert.ToByte(parete.BcondSup = 0))
                .Cells(2).AddParagraph.AddFormattedText(capt.Item1,
                                                                  New Font(capt.Item3.OriginalFontName) With
                                                                  {.Color = Color.FromRgb(capt.Item2.R,
                                                                   capt.Item2.G, capt.Item2.B)})

                ' For an inner environment of type 0 with an outer environment of type 1, the
                ' SetComparisonResult(2) glyph is appended after the condensation result.
                ' ScriviCond uses the same pair of types to pick its result code.
                If parete.BsupI = 0 And parete.BsupE = 1 Then
                    capt = SetComparisonResult(2)
                    .Cells(2).Elements.OfType(Of Paragraph).First.AddFormattedText(capt.Item1,
                                                                  New Font(capt.Item3.OriginalFontName) With
                                                                  {.Color = Color.FromRgb(capt.Item2.R,
                                                                  capt.Item2.G, capt.Item2.B)})
                End If

            End With

            With .AddRow
                .Cells(0).AddParagraph("Resistenza termica dell'elemento [m²K/W]")
                .Cells(1).MergeRight = 1
                ' The cell spans both result columns and shows the resistance as 1/U. Example: U
                ' 0.250 gives "4.000".
                .Cells(1).AddParagraph((1 / parete.U).ToString("0.000"))
            End With

        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Writes the interstitial condensation check for parete: monthly pressure charts, a pass/fail
    ''' row, and, when condensation occurs, the accumulated amounts and a chart.
    ''' </summary>
    Private Sub ScriviCond()
        Dim w As New ClsGlaser(parete)
        ' CalcCond must run before the charts and before MaMax and MaAnno are read below.
        w.CalcCond()
        sec.AddParagraph("Verifica condensa interstiziale", "Heading4")

        sec.AddParagraph()
        ' Charts are written as PNGs to the temp folder, and the document stores only their paths.
        ' The files must therefore still exist when the preview renders and when the document is
        ' exported.
        Dim infoDir As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim indP As Integer = Prog.Pareti.IndexOf(parete)
        ' Months are taken October to September, so charts appear in that order. Only months with
        ' bGrafMese set to 1 get a chart. Files are named by month and structure index, so
        ' structures in one report do not overwrite each other.
        For Each mm As Integer In {10, 11, 12, 1, 2, 3, 4, 5, 6, 7, 8, 9}
            If (w.Parete.bGrafMese(mm) = 1) Then
                GrafGlaser(mm, Nothing, w,
                                                  $"{infoDir}\press{mm}-{indP}.png", 500, 250)
                ' The month name, a line break and the image share one centred, bold paragraph.
                sec.AddParagraph(UCase(Mese(mm))).AddLineBreak()

                sec.LastParagraph.AddImage($"{infoDir}\press{mm}-{indP}.png")
                sec.LastParagraph.Format.Alignment = ParagraphAlignment.Center
                sec.LastParagraph.Format.Font.Bold = True
                sec.AddParagraph()
            End If
        Next
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center

            With .AddRow
                .Shading.Color = ZenvozoGraf.lightGray
                .Cells(1).AddParagraph("Rischio condensa interstiziale")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Verifica limite")
                ' For inner type 0 with outer type 1 the result code is 2. Otherwise bCond 0, 1
                ' and 2 map to codes 1, 3 and 0.
                Dim capt As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font) = Nothing

                If parete.BsupI = 0 And parete.BsupE = 1 Then
                    capt = SetComparisonResult(2)
                Else
                    Select Case parete.bCond
                        Case 0
                            capt = SetComparisonResult(1)
                        Case 1
                            capt = SetComparisonResult(3)
                        Case 2
                            capt = SetComparisonResult(0)
                    End Select
                End If

                .Cells(1).AddParagraph.AddFormattedText(capt.Item1,
                                                    New Font(capt.Item3.OriginalFontName) With
                                                    {.Color = Color.FromRgb(capt.Item2.R,
                                                     capt.Item2.G, capt.Item2.B)})
            End With
        End With

        ' The accumulation table and chart are added only when bCond is 1 or more, the same values
        ' that map to codes 3 and 0 above.
        If w.Parete.bCond >= 1 Then
            sec.AddParagraph()
            sec.AddParagraph("Calcolo della condensa accumulata").Format.Font.Italic = True
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = VerticalAlignment.Center
                .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
                .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
                .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
                With .AddRow
                    .Cells(0).AddParagraph("Quantità massima raggiunta [g/m²]")
                    ' MaMax and MaLim are multiplied by 1000 for the g/m² column. Example: 0.0425
                    ' becomes "43".
                    .Cells(1).AddParagraph((w.MaMax * 1000).ToString("0"))
                    .Cells(2).AddParagraph("-")
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Quantità ammissibile secondo UNI EN ISO 13788 [g/m²]")
                    .Cells(1).AddParagraph((MaLim * 1000).ToString)
                    ' Pass requires the maximum accumulated amount to be strictly below MaLim.
                    Dim capt As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font) = SetComparisonResult(Convert.ToByte(w.MaMax < MaLim))
                    .Cells(2).AddParagraph.AddFormattedText(capt.Item1,
                                                    New Font(capt.Item3.OriginalFontName) With
                                                    {.Color = Color.FromRgb(capt.Item2.R,
                                                     capt.Item2.G, capt.Item2.B)})
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Evaporazione entro 12 mesi della condensa accumulata")
                    .Cells(1).AddParagraph("-")
                    ' MaAnno is converted to a 0/1 code and shown with its glyph. The value column
                    ' is left as "-".
                    Dim capt As Tuple(Of Char, System.Drawing.Color, System.Drawing.Font) = SetComparisonResult(Convert.ToByte(w.MaAnno))
                    .Cells(2).AddParagraph.AddFormattedText(capt.Item1,
                                                    New Font(capt.Item3.OriginalFontName) With
                                                    {.Color = Color.FromRgb(capt.Item2.R,
                                                     capt.Item2.G, capt.Item2.B)})


                End With
            End With
            sec.AddParagraph()
            ' The accumulation chart file is named only by structure index, unlike the monthly
            ' files, which also carry the month.
            GraficoCond(Nothing, w,
                                                  $"{infoDir}\cond{indP}.png", 500, 250)

            sec.AddParagraph().Format.Alignment = ParagraphAlignment.Center
            sec.LastParagraph.AddImage($"{infoDir}\cond{indP}.png")

            sec.AddParagraph()
            sec.AddParagraph().Format.Alignment = ParagraphAlignment.Center
            sec.LastParagraph.Format.Font.Bold = True

        End If
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Writes the hourly interstitial condensation section: temperature and humidity charts for the
    ''' outer surface, for each interface where condensation occurs, and for the inner surface.
    ''' </summary>
    Private Sub ScriviVapOra()
        sec.AddParagraph()
        sec.AddParagraph("Verifica condensa interstiziale oraria", "Heading4")

        Dim infoDir As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim indP As Integer = Prog.Pareti.IndexOf(parete)

        ' The hourly model's indoor conditions are copied from parete.CondSup before CalcCondAnno,
        ' so the charts reflect the structure's own indoor settings.
        Dim gvo As New ClsGlaserOra(parete, Prog.Clima)
        With gvo.condInt
            .TipoCondInt = parete.CondSup.TipoCalcSup
            .IndClass = parete.CondSup.IndClass
            .Tfix = parete.CondSup.Tint
            .UrFix = parete.CondSup.PhiI / 100
            .RicAria = parete.CondSup.RicAria
            .Vol = parete.CondSup.Vol
            .G = parete.CondSup.G
        End With
        gvo.CalcCondAnno()
        ' Drawing index 1 is the outer surface. The returned image is saved as PNG under the
        ' structure index and then embedded by path.
        gvo.DisegnaTempUr(1, 0, 0, 650, 300).Save(infoDir & "\tempUr0-" & indP & ".png", Imaging.ImageFormat.Png)
        With sec.AddParagraph
            .AddImage(infoDir & "\tempUr0-" & indP & ".png")
            .Format.Alignment = ParagraphAlignment.Center
            .AddFormattedText(vbCrLf & "Superficie esterna", TextFormat.Italic)
        End With
        sec.AddParagraph()
        Dim cc As Integer
        ' Drawing index k matches interfacce(k − 1). The loop skips the first and last entries, so
        ' only inner interfaces are checked. Example: Count 5 checks interfacce(1..3), labelled
        ' Interfaccia 1 to 3.
        For k As Integer = 2 To gvo.interfacce.Count - 1
            If gvo.interfacce(k - 1).bCond Then
                cc += 1
                gvo.DisegnaTempUr(k, 0, 0, 650, 300).Save(infoDir & "\tempUr" & CStr(k - 1) & "-" & indP & ".png", Imaging.ImageFormat.Png)
                gvo.DisegnaCondensa(k, 0, 0, 650, 300).Save(infoDir & "\cond" & CStr(k - 1) & "-" & indP & ".png", Imaging.ImageFormat.Png)
                With sec.AddParagraph
                    .AddImage(infoDir & "\tempUr" & CStr(k - 1) & "-" & indP & ".png")
                    .Format.Alignment = ParagraphAlignment.Center
                    .AddFormattedText(vbCrLf & "Interfaccia " & CStr(k - 1) & " - Temperatura e umidità relativa", TextFormat.Italic)
                End With
                With sec.AddParagraph
                    .AddImage(infoDir & "\cond" & CStr(k - 1) & "-" & indP & ".png")
                    .Format.Alignment = ParagraphAlignment.Center
                    .AddFormattedText(vbCrLf & "Interfaccia " & CStr(k - 1) & " - Condensa accumulata", TextFormat.Italic)
                End With
                sec.AddParagraph()

            End If
        Next
        ' Drawing index Count is the inner surface. Its file number, Count − 1, lies just above
        ' the interface numbers, so no file name repeats within one structure.
        gvo.DisegnaTempUr(gvo.interfacce.Count, 0, 0, 650, 300).Save(infoDir & "\tempUr" & CStr(gvo.interfacce.Count - 1) & "-" & indP & ".png", Imaging.ImageFormat.Png)

        With sec.AddParagraph
            .AddImage(infoDir & "\tempUr" & CStr(gvo.interfacce.Count - 1) & "-" & indP & ".png")
            .Format.Alignment = ParagraphAlignment.Center
            .AddFormattedText(vbCrLf & "Superficie interna", TextFormat.Italic)
        End With
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes the phase shift and decrement section for parete: a table of factors, orientation and
    ''' surface colour, followed by the outdoor temperature chart with a line legend beside it.
    ''' </summary>
    Private Sub ScriviTempest()
        Dim t As New ClsTempEst(parete)
        Dim se As ClsSupEsterna = parete.SupEst
        sec.AddParagraph("Sfasamento e attenuazione", "Heading4")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoGraf.lightGray
            .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Cells(0).AddParagraph("Fattore di attenuazione")
                .Cells(1).AddParagraph(t.Fa.ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Sfasamento")
                ' Phi is in hours. The whole part becomes hours and the fraction × 60 becomes
                ' minutes. Example: 9.75 becomes "9h 45'".
                .Cells(1).AddParagraph(Fix(t.Phi).ToString("0") & "h " & (60 * (t.Phi - Fix(t.Phi))).ToString("0") & "'")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Orientamento")
                .Cells(1).AddParagraph(OrientDescr(parete.Orient))
            End With
            ' The colour row appears only when R + G + B > 0, so pure black (0, 0, 0) gets no row.
            If se.R + se.G + se.B > 0 Then
                With .AddRow
                    .Shading.Color = Color.FromRgb(se.R, se.G, se.B)
                    ' A sum below 383 (about half of 3 × 255) counts as dark and gets white text.
                    ' Example: (200, 100, 50) sums to 350, so the text is white.
                    If se.R + se.G + se.B < 383 Then
                        .Format.Font.Color = Colors.White
                    Else
                        .Format.Font.Color = Colors.Black
                    End If
                    .Cells(0).AddParagraph("Colore")
                    ' With no manufacturer name the RGB values are shown. Otherwise manufacturer
                    ' and colour name are shown.
                    If se.azienda = "" Then
                        .Cells(1).AddParagraph("RGB " & se.R & "," & se.G & "," & se.B)
                    Else
                        .Cells(1).AddParagraph($"{se.azienda} - {se.nome}")
                    End If
                End With
            End If
            With .AddRow
                .Cells(0).AddParagraph("Fattore di assorbimento solare")
                .Cells(1).AddParagraph(t.Alpha.ToString)
            End With
        End With
        sec.AddParagraph()
        ' Two-column layout with no borders: the chart cell spans all four rows, and three rows on
        ' the right act as a legend, each with a coloured bottom border matching a chart line.
        With sec.AddTable
            .Format.Alignment = ParagraphAlignment.Center
            .AddColumn("12cm")
            .AddColumn("5cm")
            With .AddRow
                .Height = "1.5cm"
                ' MergeDown = 3 covers this row and the next three: 3 × 1.5 cm + 2 cm = 6.5 cm of
                ' height for the 400 × 250 chart.
                .Cells(0).MergeDown = 3
                Dim fTE As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\te" & Prog.Pareti.IndexOf(parete) & ".png"
                GraficoTE(Nothing, t, fTE, 400, 250)
                .Cells(0).AddParagraph.AddImage(fTE)
                .Cells(1).VerticalAlignment = VerticalAlignment.Bottom
                .Cells(1).AddParagraph("Temperatura dell'aria esterna [°C]").Format.Alignment = ParagraphAlignment.Left
                ' Bottom borders in black, red and green serve as the legend swatches for the
                ' three temperature curves.
                .Cells(1).Borders.Bottom.Width = 2
                .Cells(1).Borders.Bottom.Color = Colors.Black
            End With
            With .AddRow
                .Height = "1.5cm"
                .Cells(1).VerticalAlignment = VerticalAlignment.Bottom
                .Cells(1).AddParagraph("Temperatura superficiale esterna [°C]").Format.Alignment = ParagraphAlignment.Left
                .Cells(1).Borders.Bottom.Width = 2
                .Cells(1).Borders.Bottom.Color = Colors.Red
            End With
            With .AddRow
                .Height = "1.5cm"
                .Cells(1).VerticalAlignment = VerticalAlignment.Bottom
                .Cells(1).AddParagraph("Temperatura attenuata [°C]").Format.Alignment = ParagraphAlignment.Left
                .Cells(1).Borders.Bottom.Width = 2
                .Cells(1).Borders.Bottom.Color = Colors.Green
            End With
            With .AddRow
                .Height = "2cm"
            End With
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Writes the drying-time check for parete. This happens only when a wet layer is set;
    ''' otherwise the section adds nothing, not even a page break.
    ''' </summary>
    Private Sub ScriviAsciug()
        Dim infoDir As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim gl As New ClsGlaser(parete)

        ' indBagnato counts from 1, with 0 meaning no wet layer, which is why the layer's
        ' description is read at indBagnato − 1.
        If gl.Parete.indBagnato > 0 Then
            gl.CalcTempoAsciug()
            sec.AddParagraph("Verifica del tempo di asciugatura", "Heading4")
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = VerticalAlignment.Center
                .AddColumn("6cm").Shading.Color = ZenvozoGraf.lightGray
                .Columns(0).Format.Alignment = ParagraphAlignment.Left
                .AddColumn("11cm")
                With .AddRow
                    .Cells(0).AddParagraph("Strato considerato bagnato")
                    .Cells(0).AddParagraph("(si ipotizza umidità pari a 1 kg/m²)")
                    .Cells(1).AddParagraph(gl.Parete.indBagnato & " - " &
                                           gl.Parete.materiali(gl.Parete.indBagnato - 1).descr)
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Risultato")
                    ' NrMesi 0 means drying was not reached. It is reported as more than 10 years.
                    If gl.NrMesi = 0 Then
                        .Cells(1).AddParagraph("Tempo di asciugatura maggiore di 10 anni")
                    Else
                        .Cells(1).AddParagraph("Tempo di asciugatura: " & gl.NrMesi & " mesi")
                    End If
                End With
            End With

            ' These three calls draw into picInterf on this form, while the image embedded below
            ' comes from FrmAsciug.
            ZenvozoGraf.Grafico(picInterf, gl.Parete, 10, 10, 10, 20, 0, "", 0, 0, 1)
            GrafInterf(picInterf, gl, 10, 10, 10, 20)
            GrafBagnato(picInterf, gl.Parete, gl.Parete.indBagnato, 10, 10, 10, 20)

            ' Uses the FrmAsciug default instance to draw the drying chart. Its picCond image is
            ' what gets saved and embedded.
            FrmAsciug.GrafCond(gl)

            sec.AddParagraph()
            ' The file name has no structure index, so every structure in one report writes to the
            ' same temp file.
            FrmAsciug.picCond.Image.Save(infoDir & "\asciug.png", Imaging.ImageFormat.Png)
            sec.AddParagraph.Format.Alignment = ParagraphAlignment.Center
            sec.LastParagraph.AddImage(infoDir & "\asciug.png")
            sec.AddParagraph()
            sec.AddPageBreak()
        End If
    End Sub


    ''' <summary>
    ''' Adds a footer giving the product name and its major.minor.build version. It is attached to
    ''' sec, so it must run after CreaDocProg has created the section.
    ''' </summary>
    Private Sub DefinisciPieDiPagina(doc As Document)
        Dim paraPie As New Paragraph()

        paraPie.AddText("Calcoli eseguiti con il software " & UCase(My.Application.Info.ProductName) & " " &
                        My.Application.Info.Version.Major & "." &
                        My.Application.Info.Version.Minor & "." &
                        My.Application.Info.Version.Build)

        ' The primary footer applies to every page of the single section.
        sec.Footers.Primary.Add(paraPie.Clone)
    End Sub
    ''' <summary>
    ''' Sets the page margins and the fonts and spacing of the Normal, Heading1–4 and Footer styles,
    ''' which the writers refer to by name.
    ''' </summary>
    Private Sub DefinisciStili(doc As Document)

        ' With 2 cm side margins on MigraDoc's default A4 page, 17 cm of width remains. This is
        ' why the report tables' column widths add up to 17 cm.
        With doc.DefaultPageSetup
            .TopMargin = "2.5cm"
            .BottomMargin = "2cm"
            .RightMargin = "2cm"
            .LeftMargin = "2cm"
        End With

        Dim sn As Style = doc.Styles("Normal")
        With sn
            .Font.Name = "Arial"
            .Font.Size = 10
            .Font.Color = Colors.Black
            .ParagraphFormat.Alignment = ParagraphAlignment.Justify
            .Font.Subscript = False
            .ParagraphFormat.LineSpacingRule = LineSpacingRule.Single
        End With
        Dim sh1 As Style = doc.Styles("Heading1")
        With sh1
            .Font.Name = "Arial"
            .Font.Size = 14
            .Font.Bold = True
            .ParagraphFormat.Alignment = ParagraphAlignment.Center
            .ParagraphFormat.SpaceAfter = 6
            .ParagraphFormat.SpaceBefore = 6
        End With
        Dim sh2 As Style = doc.Styles("Heading2")
        With sh2
            .Font.Name = "Arial"
            .Font.Size = 13
            .Font.Bold = True
            .ParagraphFormat.Alignment = ParagraphAlignment.Justify
        End With
        Dim sh3 As Style = doc.Styles("Heading3")
        With sh3
            .Font.Name = "Arial"
            .Font.Size = 12
            .Font.Bold = True
            .ParagraphFormat.Alignment = ParagraphAlignment.Justify
        End With
        Dim sh4 As Style = doc.Styles("Heading4")
        With sh4
            .Font.Name = "Arial"
            .Font.Size = 11
            .Font.Bold = True
            .ParagraphFormat.Alignment = ParagraphAlignment.Justify
        End With
        ' Centre tab stop in the footer style at 8 cm.
        Dim tb As Style = doc.Styles("Footer")
        tb.ParagraphFormat.AddTabStop("8cm", TabAlignment.Center)
    End Sub

    ''' <summary>
    ''' Saves the previewed document as RTF and opens the result with its associated application.
    ''' </summary>
    Private Sub BtnRTF_Click(sender As Object, e As EventArgs) Handles btnRTF.Click
        With New SaveFileDialog() With {.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments, .Filter = "File RTF (*.rtf)|*.rtf"}
            Dim filename As String
            ' The dialog result is not checked. A cancelled dialog leaves FileName empty, and the
            ' empty check below then skips the export.
            .ShowDialog(Me)
            filename = .FileName()
            If Not (String.IsNullOrEmpty(filename)) Then
                Dim renderer As RtfDocumentRenderer
                renderer = New RtfDocumentRenderer
                ' Renders the preview's Document, which was rebuilt from DDL, not the object that
                ' CreaDocProg built. The working directory passed is empty.
                renderer.Render(Me.view.Document, filename, "")
                System.Diagnostics.Process.Start(filename)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Saves the previewed document as PDF and opens the result.
    ''' </summary>
    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        With New SaveFileDialog() With {.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments, .Filter = "File PDF (*.pdf)|*.pdf"}
            Dim filename As String
            .ShowDialog(Me)
            filename = .FileName()
            If Not (String.IsNullOrEmpty(filename)) Then
                ' The PDF renderer works on a clone of the preview's document, so the preview's
                ' own object is not passed to it. True selects Unicode text.
                Dim rend As New PdfDocumentRenderer(True) With {.Document = view.Document.Clone}
                rend.RenderDocument()
                rend.PdfDocument.Save(filename)
                System.Diagnostics.Process.Start(filename)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The navigation buttons move the preview and copy its page number into txtPag.
    ''' TxtPag_TextChanged then sets the same page again.
    ''' </summary>
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        With view
            .FirstPage()
            txtPag.Text = .Page.ToString
        End With
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        With view
            .PrevPage()
            txtPag.Text = .Page.ToString
        End With
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        With view
            .NextPage()
            txtPag.Text = .Page.ToString
        End With
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        With view
            .LastPage()
            txtPag.Text = .Page.ToString
        End With
    End Sub

    ''' <summary>
    ''' Scrolling with the wheel can change the shown page without any button, so the box is
    ''' refreshed here.
    ''' </summary>
    Private Sub PnlView_MouseWheel(sender As Object, e As Windows.Forms.MouseEventArgs) Handles PnlView.MouseWheel
        txtPag.Text = view.Page.ToString
    End Sub

    ''' <summary>
    ''' Every typed character is replaced with the result of Interi before it reaches the box.
    ''' </summary>
    Private Sub TxtPag_KeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txtPag.KeyPress
        e.KeyChar = Interi(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Moves the preview to the page typed in txtPag, capped at the page count.
    ''' </summary>
    Private Sub TxtPag_TextChanged(sender As Object, e As EventArgs) Handles txtPag.TextChanged
        Dim p As Integer = 1
        ' TryParse sets p to 0 when the text is not a number, overwriting the initial 1. Empty or
        ' invalid text therefore leaves the page unchanged because of the p > 0 check. Example:
        ' with 8 pages, typing 12 shows page 8.
        Integer.TryParse(txtPag.Text, p)
        If p > view.PageCount Then
            ' Setting Text raises this handler again with PageCount, then execution resumes here
            ' and p is clamped as well.
            txtPag.Text = view.PageCount.ToString
            p = view.PageCount
        End If
        If p > 0 Then view.Page = p
    End Sub

    ''' <summary>
    ''' Closes the report and clears the selection in the project tree of FrmMainPan's default
    ''' instance.
    ''' </summary>
    Private Sub BtnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Close()
        FrmMainPan.TrvProg.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' This button sets the preview to best fit, the same zoom MostraDoc applies when a report is
    ''' first shown. The other zoom button sets full page.
    ''' </summary>
    Private Sub BtnZoomPiu_Click(sender As Object, e As EventArgs) Handles btnZoomPiu.Click
        view.Zoom = Zoom.BestFit
    End Sub

    Private Sub BtnZoomMeno_Click(sender As Object, e As EventArgs) Handles btnZoomMeno.Click
        view.Zoom = Zoom.FullPage
    End Sub

End Class
