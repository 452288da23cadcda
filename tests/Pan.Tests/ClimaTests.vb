' I test cambiano lo stato condiviso della libreria (percorsi, progetto corrente): uno alla volta.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Clima mensile di prova (medie di Milano), località utente senza archivio.</summary>
Friend Class ClimaProva
    Inherits ClsClima
    ''' <summary>
    ''' IndNorma = -1 marks a user location, so the monthly data comes from these arrays and not
    ''' from an archive. Months are indexed 1 to 12, copied from 0-based literals.
    ''' </summary>
    Sub New()
        IndNorma = -1 : LatGr = 45 : LongGr = 9
        Dim t = {1.7, 4.2, 9.2, 14, 17.9, 22.5, 25.1, 24.1, 20.4, 14, 7.9, 3.1}
        Dim p = {590, 660, 840, 1150, 1460, 1880, 2170, 2100, 1770, 1290, 920, 660}
        For m = 1 To 12 : mTe(m) = t(m - 1) : mPress(m) = p(m - 1) : mVv(m) = 1.3 : mIrr(m, 0) = 3 : Next
    End Sub
End Class

Public Class ClimaTests
    <Theory>
    <InlineData(0, 610.5)>
    <InlineData(10, 1228)>
    <InlineData(20, 2337)>
    Public Sub PressioneDiSaturazione(t As Double, p As Double)
        ' Each tabulated value must be matched within ±1 Pa.
        Assert.InRange(PressSat(t), p - 1, p + 1)
    End Sub

    <Fact>
    Public Sub ZonaEStagione()
        Dim c As New ClimaProva
        ' Zone, number of heating days and heating days per month are derived from the monthly
        ' temperatures: 15 days in April, none in June.
        Assert.Equal("E", c.Zc) : Assert.Equal(183, c.Drisc) : Assert.Equal(15, c.Risc(4)) : Assert.Equal(0, c.Risc(6))
    End Sub

    ''' <summary>Classe 3, gennaio: Δp = 1,10·810·18,3/20 = 815 Pa, θsi,min = 15,47 °C, fRsi = 0,752 → R ≥ 0,25/(1 − 0,752).</summary>
    <Fact>
    Public Sub MeseCriticoEFrsi()
        Dim cs As New ClsCondSup(New ClimaProva)
        ' Month 1 (January) is the critical month.
        Assert.Equal(1, cs.IndMese80)
        Assert.InRange(cs.FrsiMax80, 0.751, 0.754)
        Assert.InRange(cs.ResMin80, 1.005, 1.015)
    End Sub

    <Fact>
    Public Sub TreRegoleDelVapore()
        Dim cs As New ClsCondSup(New ClimaProva)
        ' The default rule gives about 1405 Pa in January.
        Assert.InRange(cs.Pi(1), 1404, 1406)
        cs.TipoCalcSup = 1 : cs.PhiI = 50
        ' With rule 1 and PhiI = 50, the result is consistent with 0.5 · psat(20 °C) = 0.5 · 2337
        ' ≈ 1168 Pa.
        Assert.InRange(cs.Pi(1), 1167, 1170)
        cs.TipoCalcSup = 2 : cs.G = 0.4 : cs.RicAria = 0.5 : cs.Vol = 100
        ' Rule 2 derives the pressure from vapour production G, air change RicAria and volume Vol.
        Assert.InRange(cs.Pi(1), 1638, 1640)
    End Sub

    <Fact>
    Public Sub AnnoOrarioDalleMedieMensili()
        Dim pr As New ClsProg With {.Clima = New ClimaProva}
        ' ApriClima(True) replaces the monthly climate with an hourly one built from the monthly
        ' means.
        pr.ApriClima(True)
        Dim co = DirectCast(pr.Clima, ClsClimaOra)
        ' 8761 entries: index 0 is skipped by the checks, so hours run from 1 to 8760.
        Assert.Equal(8761, co.TeOra.Length)
        Assert.InRange(co.TeOra.Skip(1).Take(744).Average, 1.69, 1.71)
        ' The first 744 hours (31 × 24) are January. Dividing their radiation sum by 31 · 1000
        ' gives about 3, the monthly value set in ClimaProva.
        Assert.InRange(Enumerable.Range(1, 744).Sum(Function(h) co.RadOra(h)) / 31000, 2.99, 3.01)
    End Sub
End Class

''' <summary>Archivi climatici costruiti dalla compilazione e letti con lo stand-in OleDb.</summary>
Public Class ArchivioClimaTests
    Public Sub New()
        ' Gli archivi costruiti dalla compilazione (Data.targets) stanno accanto ai test; l'archivio utente va in una cartella nuova.
        ZenvozoIO.percorsoAppl = AppContext.BaseDirectory.TrimEnd("/"c, "\"c)
        ' The constructor runs before each test, so every test gets a user archive folder of its
        ' own.
        ZenvozoIO.percorsoDb = IO.Path.Combine(IO.Path.GetTempPath(), "climaTest" & Guid.NewGuid.ToString("N"))
    End Sub

    <Fact>
    Public Sub ClimaMensileDiUnComune()
        Dim c As New ClsClima With {.IndNorma = 0}
        c.ID = 10
        ' Reads the monthly climate of location ID 10 from the archive: January 1.7 °C and 590 Pa.
        Assert.Equal("Milano", c.Comune) : Assert.Equal("E", c.Zc) : Assert.Equal(1.7, c.Te(1), 3) : Assert.Equal(590, c.Press(1), 3)
    End Sub

    ''' <summary>Senza la colonna della pressione, Pv = UR·psat(Te): marzo 6 °C, 70 % -> 0,7·935 = 654 Pa.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ImportaFoglioERilegge(conP As Boolean)
        ' Un foglio Excel con temperatura, pressione e umidità mensili, importato da FrmImportaExcel.
        Dim f = ZenvozoIO.percorsoDb & ".xlsx"
        Using wb As New ClosedXML.Excel.XLWorkbook
            Dim ws = wb.Worksheets.Add("Dati")
            ws.Cell(1, 1).Value = "T" : ws.Cell(1, 2).Value = "P" : ws.Cell(1, 3).Value = "UR"
            For m = 1 To 12
                ' Temperature is 2·month, so March is 6 °C. Pressure 800 and humidity 70 are the
                ' same every month.
                ws.Cell(m + 1, 1).Value = m * 2 : ws.Cell(m + 1, 2).Value = 800 : ws.Cell(m + 1, 3).Value = 70
            Next
            wb.SaveAs(f)
        End Using
        ZenvozoIO.Prog = New ClsProg
        ZenvozoIO.Prog.ApriClima(False)
        ZenvozoIO.Prog.Clima.IndNorma = -1
        ZenvozoIO.Prog.Clima.Comune = "Prova Excel"
        Using frm As New FrmImportaExcel With {.Tag = f}
            frm.Show()
            frm.CboFogli.SelectedIndex = 0
            ' The pressure column B is mapped only when conP is true.
            For Each r In {(0, "A"), (13, "B"), (14, "C")}.Where(Function(x) conP OrElse x.Item2 <> "B")
                frm.GrdDati.Rows(r.Item1).Cells(0).Value = True
                frm.GrdDati.Rows(r.Item1).Cells(2).Value = r.Item2
            Next
            ' Data starts at row 2, after the header row.
            frm.NrRigaIni.Value = 2
            ' 45° 40' 10", 9° 30': lasciare i gradi senza cambiarli non cancella primi e secondi.
            For Each t In {(frm.txtLatGr, "45"), (frm.txtLatPr, "40"), (frm.TxtLatSec, "10"), (frm.txtLongGr, "9"), (frm.txtLongPr, "30"), (frm.txtLatGr, "45"), (frm.txtLongGr, "9")}
                t.Item1.Text = t.Item2
                ' Setting Text does not raise Validated, so it is invoked through reflection after
                ' each value, as the form would do on leaving the box.
                GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.Item1, {EventArgs.Empty})
            Next
            frm.BtnImporta.PerformClick()
        End Using
        Assert.Equal((40, 10, 30), (ZenvozoIO.Prog.Clima.LatMin, ZenvozoIO.Prog.Clima.LatSec, ZenvozoIO.Prog.Clima.LongMin))
        ' A fresh ClsClima read by ID, so the values come from the archive and not from the object
        ' in memory.
        Dim l As New ClsClima With {.IndNorma = -1}
        l.ID = ZenvozoIO.Prog.Clima.ID
        Assert.Equal("Prova Excel", l.Comune) : Assert.Equal(6, l.Te(3), 3) : Assert.Equal(If(conP, 800, 0.7 * PressSat(6)), l.Press(3), 3)
    End Sub
End Class
