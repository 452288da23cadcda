' Progetto: limiti di trasmittanza per zona e relazione (MigraDoc) stampata in PDF con i caratteri del sistema.
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering

''' <summary>Clima mensile mite (circa 1300 GG, zona C), località utente senza archivio.</summary>
Friend Class ClimaZonaC
    Inherits ClsClima
    ''' <summary>
    ''' Fills the twelve months January to December in order: month m takes t(m - 1), so January
    ''' gets 8 and July gets 25, and every month gets a pressure of 900.
    ''' </summary>
    Sub New()
        IndNorma = -1
        Dim t = {8, 9, 11, 14, 18, 22, 25, 25, 22, 17, 12, 9}
        For m = 1 To 12 : mTe(m) = t(m - 1) : mPress(m) = 900 : Next
    End Sub
End Class

Public Class ProgettoTests
    Public Sub New()
        ' The trailing separator is trimmed because later paths are built by appending text that
        ' starts with a backslash, such as "\DB\zenvozo.mdb".
        ZenvozoIO.percorsoAppl = AppContext.BaseDirectory.TrimEnd("/"c, "\"c)
    End Sub

    ''' <summary>DM 26/06/2015 appendice B, tabelle 1-3: periodo 1 = dal 2015, periodo 2 = dal 2021.</summary>
    <Theory>
    <InlineData("E", 2, 1, 0.28)>
    <InlineData("E", 2, 0, 0.24)>
    <InlineData("E", 1, -1, 0.31)>
    <InlineData("C", 2, 1, 0.36)>
    <InlineData("C", 1, 0, 0.34)>
    <InlineData("C", 2, -1, 0.38)>
    Public Sub UlimPerZonaEdElemento(zona As String, periodo As Integer, orient As Integer, u As Double)
        ' Zone E uses ClimaProva, and other zones use ClimaZonaC. The CType gives both branches of
        ' If the common type ClsClima.
        Dim pr As New ClsProg With {.Clima = If(zona = "E", New ClimaProva, CType(New ClimaZonaC, ClsClima)), .AnnoLim = periodo}
        Assert.Equal(zona, pr.Clima.Zc)
        ' The limit is compared to three decimals. For example, zone E with period 2 and orient 0
        ' must give 0.24.
        Assert.Equal(u, pr.Ulim(orient), 3)
    End Sub

    ''' <summary>
    ''' Renders the document to a temporary PDF and returns the text that the external pdftotext
    ''' tool writes to standard output ("-").
    ''' </summary>
    Private Shared Function TestoPdf(doc As Document) As String
        Dim r As New PdfDocumentRenderer With {.Document = doc}
        r.RenderDocument()
        Dim f = Path.Combine(Path.GetTempPath(), "pan-rel-" & Guid.NewGuid.ToString("N") & ".pdf")
        r.PdfDocument.Save(f)
        Dim psi As New ProcessStartInfo("pdftotext", $"""{f}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            ' Standard output is read to the end before WaitForExit, so a full pipe cannot block
            ' the child process.
            Dim s = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return s
        End Using
    End Function

    <Fact>
    Public Sub RelazioneConLeSezioniScelte()
        ZenvozoIO.conn = New OleDbConnection(StringaConn(TipoConn.OleDb, ZenvozoIO.percorsoAppl & "\DB\zenvozo.mdb", ""))
        ZenvozoIO.ApriLegenda()
        Dim pr As New ClsProg With {.Clima = New ClimaProva, .CondInt = New ClsCondSup, .Descr = "Casa di prova"}
        pr.Anagr.committente = "Mario Rossi"
        ' Only the listed sections go into the report, so the external climate heading is expected
        ' to be absent.
        pr.bSelRel = New List(Of String) From {"DatiProg", "Legenda", "ClimaInt", "DatiEdif"}
        ZenvozoIO.Prog = pr
        Dim s = TestoPdf(pr.CreaDoc)
        ' ChrW(&H2714) is the check mark character.
        For Each atteso In {"DATI DEL PROGETTO", "Mario Rossi", "ELENCO DEI SIMBOLI", ChrW(&H2714), "DATI CLIMATICI INTERNI", "Gennaio", "DATI DELL'EDIFICIO"}
            Assert.Contains(atteso, s)
        Next
        Assert.DoesNotContain("DATI CLIMATICI ESTERNI", s)
    End Sub

    <Fact>
    Public Sub SimboliEGraficoNelPdf()
        Dim doc As New Document
        Dim sec = doc.AddSection
        ZenvozoIO.Prog = New ClsProg
        ZenvozoIO.Prog.DefinisciStili(sec)
        Dim ch As New Chart With {.Width = 300, .Height = 150}
        ch.ChartAreas.Add(New ChartArea)
        ch.Series.Add("s").Points.AddXY(1.0, 2.0)
        ZenvozoRtfRep.C(ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(sec.AddParagraph, "y", "sym"), "e", "ped"), ch, 10.0)
        ' A clone is used for the text check, and the original document is rendered on its own
        ' below.
        Assert.Contains("ψ", TestoPdf(doc.Clone))
        Dim r As New PdfDocumentRenderer With {.Document = doc}
        r.RenderDocument()
        Using ms As New MemoryStream
            ' False leaves the stream open so its bytes can still be read. An image object in the
            ' raw PDF shows that the chart was embedded.
            r.PdfDocument.Save(ms, False)
            Assert.Contains("/Subtype/Image", System.Text.Encoding.ASCII.GetString(ms.ToArray))
        End Using
    End Sub
End Class
