Imports System.Data.SQLite

''' <summary>Modello della parete: U (UNI EN ISO 6946), parametri dinamici (UNI EN ISO 13786), terreno (UNI EN ISO 13370), copia e archivio utente.</summary>
Public Class ModelloPareteTests
    Private Shared Function Mat(cat As String, s As Double, l As Double, rho As Double, c As Double, Optional mu As Double = 10) As ClsMateriale
        Return New ClsMateriale With {.cat = cat, .Descr = cat & s, .Spess = s, .Lambda = l, .Rho = rho, .C = c, .Mu = mu}
    End Function

    ''' <summary>Mattone 12 cm, intercapedine non ventilata 5 cm, mattone 8 cm, parete verticale verso l'esterno.</summary>
    Private Shared Function Muro() As ClsPareteTermica
        Dim p As New ClsPareteTermica With {.Descr = "Muro con intercapedine"}
        p.materiali.Add(Mat("LAT", 0.12, 0.72, 1800, 840))
        p.materiali.Add(Mat("INA", 0.05, 0, 1.2, 1000))
        p.materiali.Add(Mat("LAT", 0.08, 0.5, 1600, 840))
        p.Orient = 1
        Return p
    End Function

    <Fact>
    Public Sub U_con_intercapedine_non_ventilata()
        ' Intercapedine: ha = 1,25; hr = 4σ·283,15³/(1/0,9+1/0,9-1) = 4,212; R = 1/5,462 = 0,1831
        ' Rtot = 0,04 + 0,12/0,72 + 0,1831 + 0,08/0,5 + 0,13 = 0,6797 -> U = 1,4712
        Dim p = Muro()
        Assert.Equal(0.1831, p.materiali(1).Res, 4)
        Assert.Equal(1.4712, p.U, 4)
    End Sub

    <Fact>
    Public Sub Parametri_dinamici_calcestruzzo_30cm()
        ' λ 1,8, ρ 2400, c 1000, Rse 0,04, Rsi 0,13: U 2,970, |Z12| = 1,1151
        Dim p As New ClsPareteTermica
        p.materiali.Add(Mat("CLS", 0.3, 1.8, 2400, 1000))
        p.Orient = 1
        Assert.Equal(0.8968, p.Yie, 4)
        Assert.Equal(0.3019, p.ParInerz.Fa, 4)
        Assert.Equal(8.34, p.ParInerz.Phi, 2)
    End Sub

    <Fact>
    Public Sub PareteTotale_stessi_valori()
        ' La parete monolitica della libreria: stessa parete, stessa catena di calcolo.
        Dim p As New ClsPareteTotale(Nothing)
        p.materiali.Add(Mat("CLS", 0.3, 1.8, 2400, 1000))
        p.Orient = 1
        p.BsupE = 4
        p.CalcF()
        Assert.Equal(2.9703, p.U, 4)
        Assert.Equal(0.8968, p.Yie, 4)
        Assert.Equal(0.3019, p.F, 4)
        Assert.Equal(8.34, p.Phi, 2)
    End Sub

    <Fact>
    Public Sub PareteTotale_intercapedine_debole_e_controterra()
        ' Dietro 5 cm di isolante l'intercapedine debolmente ventilata (1000 mm²/m) dà il totale
        ' fin lì; d'estate vale il suo totale estivo.
        Dim p As New ClsPareteTotale(Nothing)
        p.condSup.controTerra.Muri.Add(New ClsElemTerra)
        p.materiali.Add(Mat("ISO", 0.05, 0.035, 30, 1400))
        p.materiali.Add(New ClsMateriale With {.cat = "INA", .Spess = 0.05, .Rho = 1.2, .C = 1000, .Mu = 1, .Vent = 1, .areaVent = 1000})
        p.materiali.Add(Mat("LAT", 0.08, 0.5, 1600, 840))
        p.Orient = 1
        p.BsupE = 4
        Assert.Equal(2, p.Bvent)
        Assert.Equal(1 / (p.materiali(1).resDebVentEst + 0.16), p.Uest, 9)
        ' Controterra: il pavimento (orient 0) che diventa parete interrata non lascia la sua U al pavimento.
        p.Orient = 0
        p.BsupE = 2
        Assert.Equal(p.U, p.condSup.controTerra.Pavimento.U, 9)
        p.Orient = 1
        Assert.Equal((0.0, p.U), (p.condSup.controTerra.Pavimento.U, p.condSup.controTerra.Muri(0).U))
    End Sub

    <Fact>
    Public Sub Pavimento_su_terreno()
        ' A 100 m², P 40 m: B' = 5; dt = 0,3 + 2/0,5 = 4,3 < B' -> U = 2·2/(5π+4,3)·ln(5π/4,3+1) = 0,3074
        Dim t As New ClsTerra
        t.Muri.Add(New ClsElemTerra With {.P = 40, .Spess = 0.3})
        t.Pavimento.Area = 100
        t.Pavimento.U = 0.5
        t.CalcLs()
        Assert.Equal(5, t.B, 6)
        Assert.Equal(4.3, t.Pavimento.D, 6)
        Assert.Equal(0.3074, t.U(-1), 4)
    End Sub

    <Fact>
    Public Sub Parete_di_piano_interrato()
        ' Argilla λ 1,5, z 2,5 m, pavimento U 0,8: dt = 0,3 + 1,5/0,8 = 2,175; parete U 0,25: dw = 6.
        ' dt < dw resta dt: U = 2·1,5/(π·2,5)·(1 + 0,5·2,175/(2,175+2,5))·ln(2,5/6+1) = 0,1640
        Dim t As New ClsTerra With {.TipoTerr = 1}
        t.Muri.Add(New ClsElemTerra With {.P = 40, .Z = 2.5, .Spess = 0.3, .U = 0.25})
        t.Pavimento.Area = 100
        t.Pavimento.U = 0.8
        t.CalcLs()
        Assert.Equal(0.164, t.U(1), 4)
    End Sub

    ''' <summary>
    ''' Telaio in legno senza freno al vapore, Belluno (gennaio 0 °C, 480 Pa): dall'esterno OSB 1,5 cm
    ''' (μ 200, Sd 3 m), lana minerale 16 cm (μ 1), cartongesso 1,25 cm (μ 10). Sull'OSB, dietro 0,155
    ''' dei 4,34 m²K/W, θ ≈ 0,036·20 ≈ 0,7 °C e psat ≈ 645 Pa: dall'interno (oltre 1000 Pa, Sd 0,29 m)
    ''' arriva più vapore, (1000 - 645)/0,29, di quanto ne esca, (645 - 480)/3. Il metodo orario trova
    ''' la condensa come quello mensile.
    ''' </summary>
    <Fact>
    Public Sub Condensa_oraria_come_mensile()
        Ambiente.Prepara()
        modPan.Prog.Clima.ID = 18
        Dim p As New ClsParetePan(modPan.Prog.Clima) With {.Descr = "Telaio in legno", .Orient = 1}
        p.materiali.Add(Mat("LEG", 0.015, 0.13, 650, 1700, 200))
        p.materiali.Add(Mat("ISO", 0.16, 0.04, 30, 1030, 1))
        p.materiali.Add(Mat("GES", 0.0125, 0.25, 900, 1000))
        p.CalcU()
        p.VapOra.CalcCondAnno()
        Assert.True(p.VapOra.bCond)
        Assert.True(p.VapOra.interfacce(1).MaMax > 0.5)
        modPan.Prog.Pareti.Add(p)
        modPan.Prog.ApriClima(False)
        p.Vap.CalcCond()
        Assert.True(p.Vap.interfacce(1).MaMax > 0.5)
        ' Con Sd variabile (μ = -1) ogni fetta dello strato ne porta la sua parte.
        With p.materiali(1)
            .Mu = -1 : .CarDina.Sd.X = {0, 100} : .CarDina.Sd.Vx = {0.16, 0.16}
        End With
        p.Vap.CalcCond()
        Assert.Equal(0.16, p.Vap.interfacce.Where(Function(i) i.indMat = 2).Sum(Function(i) i.Sd), 6)
    End Sub

    <Fact>
    Public Sub Clone_indipendente()
        Dim p = Muro()
        Dim cp As ClsPareteTermica = p.Clone
        cp.materiali(0).Spess = 0.5
        cp.SupEst.Alpha = 0.9
        Assert.IsType(Of ClsPareteTermica)(cp)
        Assert.Equal(0.12, p.materiali(0).Spess)
        Assert.Equal(0.6, p.SupEst.Alpha)
        Assert.Equal(p.U, cp.U)
    End Sub

    <Fact>
    Public Sub Salva_e_riapri_archivio_utente()
        Dim f = IO.Path.GetTempFileName
        Using cnn As New SQLiteConnection($"Data Source={f}")
            cnn.Open()
            Using cmd As New SQLiteCommand("CREATE TABLE pareti (ID INTEGER, IDpar INTEGER, descr TEXT, orient INTEGER, U REAL, spess REAL, massaSup REAL, area REAL, rsi REAL, rse REAL, " &
                "seAlpha REAL, seEps REAL, seBirr INTEGER, seBpig INTEGER, seR INTEGER, seG INTEGER, seB INTEGER, seAzienda TEXT, seNome TEXT);" &
                "CREATE TABLE paretiMat (IDpar INTEGER, nr INTEGER, ID INTEGER, cat TEXT, descr TEXT, azienda TEXT, spess REAL, rho REAL, lambda REAL, c REAL, mu REAL, res REAL, " &
                "epsEst REAL, epsInt REAL, rigDin REAL, vent INTEGER, areaVent REAL, bUte INTEGER)", cnn)
                cmd.ExecuteNonQuery()
            End Using
            Dim p = Muro()
            p.Salva(cnn, ZenvozoIO.Salva.Si)
            p.Salva(cnn, ZenvozoIO.Salva.SiTutti) ' stessa descrizione: sovrascrive
            Dim r As New ClsPareteTermica
            r.Apri(cnn, "pareti", "paretiMat", 0, 1)
            Assert.Equal(p.Descr, r.Descr)
            Assert.Equal(p.materiali.Select(Function(m) (m.cat, m.Spess, m.Lambda)), r.materiali.Select(Function(m) (m.cat, m.Spess, m.Lambda)))
            Assert.Equal(p.U, r.U, 9)
            Assert.Equal(1L, New SQLiteCommand("SELECT COUNT(*) FROM pareti", cnn).ExecuteScalar)
        End Using
        IO.File.Delete(f)
    End Sub
End Class
