Imports System.Data.OleDb

''' <summary>
''' Clima esterno orario (anno di 8760 ore; indici 1..8760, l'indice 0 ripete l'ora 8760).
''' Per una località utente con dati orari (datiOrari) le medie mensili si ricavano dalle ore; per una
''' località della norma le ore si ricavano dalle medie mensili: temperatura media del mese con
''' un'oscillazione giornaliera di Escursione °C (massimo alle 15), pressione di vapore del mese,
''' irradiazione giornaliera del mese ripartita sulle ore con la geometria solare (ProfiloSole).
''' </summary>
Public Class ClsClimaOra
    Inherits ClsClima

    Private mT(8760) As Double, mP(8760) As Double, mU(8760) As Double, mV(8760) As Double, mI(8760, 8) As Double
    ''' <summary>True se le ore vengono dall'archivio, False se sono derivate dalle medie mensili.</summary>
    Private bOreArchivio As Boolean
    Private bDaGenerare As Boolean = True
    ''' <summary>1 = la temperatura esterna si aumenta di α·I·Rse (radiazione assorbita).</summary>
    Public bRad As Byte = 1

    Protected Overrides Sub Aggiorna()
        If IndNorma >= 0 Then bOreArchivio = False
        If Not bOreArchivio Then bDaGenerare = True
    End Sub

    Private Sub Genera()
        If Not bDaGenerare Then Exit Sub
        bDaGenerare = False
        Dim i As Integer = 0
        For g As Integer = 1 To 365
            Dim m As Integer = New Date(2015, 1, 1).AddDays(g - 1).Month
            Dim prof As Double(,) = ProfiloSole(g, Enumerable.Range(0, 9).Select(Function(k) Irr(m, k)).ToArray)
            For o As Integer = 0 To 23
                i += 1
                mT(i) = Te(m) + Escursione / 2 * Math.Cos(2 * Math.PI * (o + 0.5 - 15) / 24)
                mP(i) = Math.Min(Press(m), PressSat(mT(i)))
                mU(i) = mP(i) / PressSat(mT(i))
                mV(i) = mVv(m)
                For k As Integer = 0 To 8
                    mI(i, k) = prof(o, k)
                Next
            Next
        Next
        Chiudi()
    End Sub

    ''' <summary>L'indice 0 ripete l'ultima ora dell'anno.</summary>
    Private Sub Chiudi()
        mT(0) = mT(8760) : mP(0) = mP(8760) : mU(0) = mU(8760) : mV(0) = mV(8760)
        For k As Integer = 0 To 8
            mI(0, k) = mI(8760, k)
        Next
    End Sub

    Public ReadOnly Property TeOra As Double()
        Get
            Genera()
            Return mT
        End Get
    End Property

    ''' <summary>Umidità relativa oraria (frazione).</summary>
    Public ReadOnly Property UrOra As Double()
        Get
            Genera()
            Return mU
        End Get
    End Property

    Public ReadOnly Property PressOra(h As Integer) As Double
        Get
            Genera()
            Return mP(h)
        End Get
    End Property

    Public ReadOnly Property VventOra(h As Integer) As Double
        Get
            Genera()
            Return mV(h)
        End Get
    End Property

    ''' <summary>Irradianza oraria [W/m²] sull'esposizione orient (0 orizzontale, 1..8 verticali; fuori campo = 0).</summary>
    Public ReadOnly Property RadOraOrient(h As Integer, orient As Integer) As Double
        Get
            If orient < 0 OrElse orient > 8 Then Return 0
            Genera()
            Return mI(h, orient)
        End Get
    End Property

    Public ReadOnly Property RadVora(h As Integer, orient As Integer) As Double
        Get
            Return RadOraOrient(h, orient)
        End Get
    End Property

    ''' <summary>Irradianza globale oraria sul piano orizzontale [W/m²].</summary>
    Public ReadOnly Property RadOra(h As Integer) As Double
        Get
            Return RadOraOrient(h, 0)
        End Get
    End Property

    ''' <summary>Per ogni ora la massima irradianza fra le 9 esposizioni [W/m²]: limite superiore per la temperatura sole-aria.</summary>
    Public ReadOnly Property RadDirHora As Double()
        Get
            Genera()
            Return Enumerable.Range(0, 8761).Select(Function(h) Enumerable.Range(0, 9).Max(Function(k) mI(h, k))).ToArray
        End Get
    End Property

    ''' <summary>1 se il riscaldamento è acceso nel giorno dell'anno x (1..365); un indice oltre 365 è un'ora (1..8760).</summary>
    Public ReadOnly Property Brisc(x As Integer) As Byte
        Get
            If x > 365 Then x = (x - 1) \ 24 + 1
            If x < 1 Then x = 365
            Return RiscGiorno(x)
        End Get
    End Property

    ''' <summary>Località utente: con righe in datiOrari carica le ore e ne ricava le medie mensili.</summary>
    Public Overrides Sub ApriUte(cnn As IDbConnection, ID As Integer)
        bOreArchivio = False
        MyBase.ApriUte(cnn, ID)
        Dim n As Integer = 0
        Leggi(cnn, "SELECT ora, Te, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv FROM datiOrari WHERE IDloc=? ORDER BY ora", {ID},
              Sub(DR)
                  Dim h As Integer = CInt(DR("ora"))
                  If h < 1 OrElse h > 8760 Then Exit Sub
                  mT(h) = Num(DR("Te")) : mP(h) = Num(DR("P")) : mU(h) = Num(DR("UR")) / 100 : mV(h) = Num(DR("Vv"))
                  If mP(h) <= 0 Then mP(h) = mU(h) * PressSat(mT(h))
                  If mU(h) <= 0 Then mU(h) = mP(h) / PressSat(mT(h))
                  For k As Integer = 0 To 8
                      mI(h, k) = Num(DR(NomiIrr(k)))
                  Next
                  n += 1
              End Sub)
        If n = 0 Then Exit Sub
        bOreArchivio = True : bDaGenerare = False
        Chiudi()
        Dim h0 As Integer = 0
        For m As Integer = 1 To 12
            Dim ore As Integer = 24 * GiorniMese(m)
            Dim r As IEnumerable(Of Integer) = Enumerable.Range(h0 + 1, ore)
            mTe(m) = r.Average(Function(h) mT(h)) : mPress(m) = r.Average(Function(h) mP(h))
            mUrel(m) = r.Average(Function(h) mU(h)) : mVv(m) = r.Average(Function(h) mV(h))
            For k As Integer = 0 To 8
                mIrr(m, k) = r.Sum(Function(h) mI(h, k)) / GiorniMese(m) / 1000
            Next
            h0 += ore
        Next
        FineApriUte()
    End Sub

    ''' <summary>Con le ore dall'archivio salva le 8760 righe orarie, altrimenti le medie mensili.</summary>
    Protected Overrides Sub SalvaDati(cnn As OleDbConnection, tr As OleDbTransaction)
        If Not bOreArchivio Then
            MyBase.SalvaDati(cnn, tr)
            Exit Sub
        End If
        For h As Integer = 1 To 8760
            Dim v As New List(Of Object) From {mID, h, mT(h)}
            v.AddRange(Enumerable.Range(0, 9).Select(Function(k) CObj(mI(h, k))))
            v.AddRange({mP(h), mU(h) * 100, mV(h)})
            Esegui(cnn, tr, "INSERT INTO datiOrari (IDloc, ora, Te, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", v.ToArray)
        Next
    End Sub

    Protected Overrides Function NumRigheImporta() As Integer
        Return 8760
    End Function

    Protected Overrides Sub ScriviRigaImporta(cnn As OleDbConnection, tr As OleDbTransaction, r As Integer, v As Double())
        Dim par As New List(Of Object) From {mID, r + 1}
        par.AddRange(v.Cast(Of Object))
        Esegui(cnn, tr, "INSERT INTO datiOrari (IDloc, ora, Te, Idn, Idh, Idif, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv, dirV, pioggia) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", par.ToArray)
    End Sub
End Class
