Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Clima esterno mensile (UNI 10349): località, coordinate, gradi giorno, zona, stagione di riscaldamento,
''' medie mensili di temperatura, pressione di vapore, umidità relativa e irradiazione sulle 9 esposizioni
''' (0 orizzontale, 1 S, 2 SE, 3 E, 4 NE, 5 N, 6 NO, 7 O, 8 SO). IndNorma: 0 UNI 10349:1994,
''' 1 UNI 10349:2016, negativo = località dell'archivio utente.
''' </summary>
Public Class ClsClima
    ''' <summary>Gradiente termico verticale [°C/m] per la correzione con l'altitudine.</summary>
    Private Const Gradiente As Double = 1 / 178.0
    ''' <summary>Escursione giornaliera della temperatura [°C] per il giorno di progetto e l'anno orario derivato.</summary>
    Protected Const Escursione As Double = 10
    ''' <summary>Stagione di riscaldamento per zona A..F (DPR 412/93): primo e ultimo giorno dell'anno.</summary>
    Private Shared ReadOnly Stagione As Integer(,) = {{335, 74}, {335, 90}, {319, 90}, {305, 105}, {288, 105}, {278, 112}}

    Private Shared mConnCli As OleDbConnection
    Private Shared mConnCliUte As OleDbConnection
    Private mImportato As Boolean

    Protected mID As Integer
    Private mIndNorma As Integer = 0
    Private mSigla As String = "", mSiglaRif As String = "", mProv As String = "", mRegione As String = ""
    Private mAlt As Double
    ''' <summary>Dati della località di riferimento: altitudine, temperatura di progetto, GG del comune.</summary>
    Private mAltRif As Double, mTprogRif As Double, mTprogUte As Double, mAltCom As Double, mGG94 As Double, mGG16 As Double
    ''' <summary>Medie mensili (indice 1..12) della località di riferimento; Irr in kWh/m² al giorno.</summary>
    Protected mTe(12) As Double, mPress(12) As Double, mUrel(12) As Double, mVv(12) As Double, mIrr(12, 8) As Double

    Public Comune As String = ""
    Public IndGG As Byte = 0
    Public FusoOrario As Integer = 1
    Public LatGr As Double, LatMin As Integer, LatSec As Integer
    Public LongGr As Double, LongMin As Integer, LongSec As Integer

#Region "Identità"
    ''' <summary>Comune (comuni.ID) o località utente (localita.IDloc); assegnarlo carica i dati.</summary>
    Public Property ID As Integer
        Get
            Return mID
        End Get
        Set(value As Integer)
            mID = value
            If mIndNorma < 0 Then ApriUte(ConnCliUte, value) Else ApriComune()
        End Set
    End Property

    Public Property IndNorma As Integer
        Get
            Return mIndNorma
        End Get
        Set(value As Integer)
            mIndNorma = value
            If value >= 0 AndAlso mSiglaRif <> "" Then ApriMesi()
        End Set
    End Property

    Public Property Sigla As String
        Get
            Return mSigla
        End Get
        Set(value As String)
            mSigla = If(value, "")
            Leggi(ConnCli, "SELECT prov, regione FROM prov WHERE sigla=?", {mSigla}, Sub(DR)
                                                                                     mProv = DR("prov").ToString
                                                                                     mRegione = DR("regione").ToString
                                                                                 End Sub)
        End Set
    End Property

    ''' <summary>Provincia di riferimento dei dati mensili; cambiarla rilegge i dati.</summary>
    Public Property SiglaRif As String
        Get
            Return mSiglaRif
        End Get
        Set(value As String)
            mSiglaRif = If(value, "")
            If mIndNorma >= 0 Then ApriMesi()
        End Set
    End Property

    Public ReadOnly Property Prov As String
        Get
            Return mProv
        End Get
    End Property

    Public ReadOnly Property Regione As String
        Get
            Return mRegione
        End Get
    End Property

    Public Property Alt As Double
        Get
            Return mAlt
        End Get
        Set(value As Double)
            mAlt = value
            Aggiorna()
        End Set
    End Property

    Public ReadOnly Property Lat As Double
        Get
            Return LatGr + LatMin / 60 + LatSec / 3600
        End Get
    End Property

    Public ReadOnly Property Longitudine As Double
        Get
            Return LongGr + LongMin / 60 + LongSec / 3600
        End Get
    End Property
#End Region

#Region "Dati mensili e stagionali"
    ''' <summary>Correzione della temperatura per la differenza di altitudine (solo dati della norma).</summary>
    Private ReadOnly Property DeltaT As Double
        Get
            Return If(mIndNorma >= 0, -(mAlt - mAltRif) * Gradiente, 0)
        End Get
    End Property

    Public ReadOnly Property Te(m As Integer) As Double
        Get
            Return mTe(m) + DeltaT
        End Get
    End Property

    ''' <summary>Pressione di vapore [Pa], mai oltre la saturazione.</summary>
    Public ReadOnly Property Press(m As Integer) As Double
        Get
            Return Math.Min(mPress(m), PressSat(Te(m)))
        End Get
    End Property

    ''' <summary>Umidità relativa (frazione).</summary>
    Public ReadOnly Property Urel(m As Integer) As Double
        Get
            Return Press(m) / PressSat(Te(m))
        End Get
    End Property

    ''' <summary>Irradiazione media giornaliera [kWh/m²] nel mese m sull'esposizione k.</summary>
    Public ReadOnly Property Irr(m As Integer, k As Integer) As Double
        Get
            Return mIrr(m, k)
        End Get
    End Property

    ''' <summary>Modifica dalla griglia UcClima del mese m: colonna 0 Te [°C], 1 pressione [Pa], 2 UR [%], 3..11 irradiazione [kWh/m² al giorno].</summary>
    Friend Sub ImpostaMese(m As Integer, col As Integer, v As Double)
        Select Case col
            Case 0 : mTe(m) = v - DeltaT
            Case 1 : mPress(m) = v
            Case 2 : mPress(m) = v / 100 * PressSat(Te(m))
            Case Else : mIrr(m, col - 3) = v
        End Select
        mUrel(m) = Urel(m)
        Aggiorna()
    End Sub

    ''' <summary>Riga mensile per la relazione: Urel in %, Irr come totale del mese [kWh/m²].</summary>
    Public Class DatiMese
        Public Te As Double, Press As Double, Urel As Double, Irr(8) As Double
    End Class

    Public ReadOnly Property Mesi(m As Integer) As DatiMese
        Get
            Dim d As New DatiMese With {.Te = Te(m), .Press = Press(m), .Urel = Urel(m) * 100}
            For k As Integer = 0 To 8
                d.Irr(k) = Irr(m, k) * GiorniMese(m)
            Next
            Return d
        End Get
    End Property

    ''' <summary>Gradi giorno: quelli del comune (DPR 412/93 o UNI 10349:2016) corretti per l'altitudine; per le località utente dalle medie mensili.</summary>
    Public ReadOnly Property GG As Double
        Get
            If mIndNorma < 0 Then
                Return Enumerable.Range(1, 12).Where(Function(m) Te(m) < 12).Sum(Function(m) GiorniMese(m) * (20 - Te(m)))
            End If
            Dim g As Double = If(IndGG = 1 AndAlso mGG16 > 0, mGG16, mGG94)
            Return Math.Max(0, g + (mAlt - mAltCom) * Gradiente * DriscDi(ZonaDi(g)))
        End Get
    End Property

    ''' <summary>Zona climatica A..F dai gradi giorno (DPR 412/93).</summary>
    Public ReadOnly Property Zc As String
        Get
            Return "ABCDEF"(ZonaDi(GG))
        End Get
    End Property

    Private Shared Function ZonaDi(gg As Double) As Integer
        Dim lim As Double() = {600, 900, 1400, 2100, 3000}
        Dim z As Integer = 0
        While z < 5 AndAlso gg > lim(z)
            z += 1
        End While
        Return z
    End Function

    Private Shared Function DriscDi(z As Integer) As Integer
        Return 365 - Stagione(z, 0) + 1 + Stagione(z, 1)
    End Function

    ''' <summary>1 se il giorno dell'anno (1..365) cade nella stagione di riscaldamento della zona.</summary>
    Protected Function RiscGiorno(giorno As Integer) As Byte
        Dim z As Integer = ZonaDi(GG)
        Return If(giorno >= Stagione(z, 0) OrElse giorno <= Stagione(z, 1), CByte(1), CByte(0))
    End Function

    ''' <summary>Durata della stagione di riscaldamento [giorni].</summary>
    Public ReadOnly Property Drisc As Integer
        Get
            Return DriscDi(ZonaDi(GG))
        End Get
    End Property

    ''' <summary>Giorni di riscaldamento nel mese m (0 = mese senza riscaldamento).</summary>
    Public ReadOnly Property Risc(m As Integer) As Integer
        Get
            Dim g0 As Integer = Enumerable.Range(1, m - 1).Sum(Function(i) GiorniMese(i))
            Return Enumerable.Range(g0 + 1, GiorniMese(m)).Sum(Function(g) CInt(RiscGiorno(g)))
        End Get
    End Property

    Public ReadOnly Property Tme As Double
        Get
            Return Enumerable.Range(1, 12).Sum(Function(m) GiorniMese(m) * Te(m)) / 365
        End Get
    End Property

    ''' <summary>Temperatura media esterna della stagione di riscaldamento.</summary>
    Public ReadOnly Property TmeRisc As Double
        Get
            Return Enumerable.Range(1, 12).Sum(Function(m) Risc(m) * Te(m)) / Drisc
        End Get
    End Property

    ''' <summary>Temperatura esterna di progetto invernale, corretta per l'altitudine.</summary>
    Public ReadOnly Property Tprog As Double
        Get
            Return mTprogRif + DeltaT
        End Get
    End Property

    Public ReadOnly Property VventM As Double
        Get
            Return Enumerable.Range(1, 12).Average(Function(m) mVv(m))
        End Get
    End Property

    ''' <summary>Densità dell'aria [kg/m³] alla pressione atmosferica dell'altitudine e alla temperatura media annua.</summary>
    Public ReadOnly Property RhoA As Double
        Get
            Return 101325 * (1 - 0.0000225577 * mAlt) ^ 5.25588 / (287.05 * (Tme + 273.15))
        End Get
    End Property

    ''' <summary>Irradianza media sul piano orizzontale nel mese di massima insolazione [W/m²] (DM 26/06/2015).</summary>
    Public ReadOnly Property Ims As Double
        Get
            Return Enumerable.Range(1, 12).Max(Function(m) mIrr(m, 0)) * 1000 / 24
        End Get
    End Property
#End Region

#Region "Giorno estivo di progetto"
    ''' <summary>Mese più caldo, per il giorno estivo di progetto.</summary>
    Private ReadOnly Property MeseEst As Integer
        Get
            Return Enumerable.Range(1, 12).OrderByDescending(Function(m) mTe(m)).First
        End Get
    End Property

    ''' <summary>Temperatura esterna all'ora h del giorno estivo di progetto (h 0..24, 0 = 24).</summary>
    Public ReadOnly Property TempOraEst(h As Integer) As Double
        Get
            Return Te(MeseEst) + Escursione / 2 * Math.Cos(2 * Math.PI * (((h Mod 24) + 24) Mod 24 - 15) / 24)
        End Get
    End Property

    ''' <summary>Irradianza [W/m²] all'ora h del giorno di progetto sull'esposizione orient (0 orizzontale, 1..8 verticali; negativa = 0).</summary>
    Public ReadOnly Property IrrOra(h As Integer, orient As Integer) As Double
        Get
            If orient < 0 OrElse orient > 8 Then Return 0
            Dim m As Integer = MeseEst
            Dim g As Integer = Enumerable.Range(1, m - 1).Sum(Function(i) GiorniMese(i)) + 15
            Dim ora As Integer = ((h Mod 24) + 23) Mod 24
            Return ProfiloSole(g, Enumerable.Range(0, 9).Select(Function(k) mIrr(m, k)).ToArray)(ora, orient)
        End Get
    End Property

    ''' <summary>
    ''' Ripartisce sulle 24 ore del giorno g le irradiazioni giornaliere irr(k) [kWh/m²] delle 9 esposizioni:
    ''' peso orario = coseno dell'angolo d'incidenza più 0,3 volte il seno dell'altezza solare (diffusa), a sole alto.
    ''' Restituisce W/m² medi di ciascuna ora (indice 0 = ora 0-1).
    ''' </summary>
    Protected Function ProfiloSole(g As Integer, irr As Double()) As Double(,)
        Dim ris(23, 8) As Double, w(23, 8) As Double, sw(8) As Double
        Dim gamma As Double() = {0, 0, -45, -90, -135, 180, 135, 90, 45}
        Dim rad As Double = Math.PI / 180
        Dim fi As Double = Lat * rad, de As Double = 23.45 * rad * Math.Sin(2 * Math.PI * (284 + g) / 365)
        For o As Integer = 0 To 23
            Dim om As Double = 15 * rad * (o + 0.5 + (Longitudine - 15 * FusoOrario) / 15 - 12)
            Dim sinA As Double = Math.Sin(fi) * Math.Sin(de) + Math.Cos(fi) * Math.Cos(de) * Math.Cos(om)
            If sinA <= 0 Then Continue For
            For k As Integer = 0 To 8
                Dim c As Double = sinA
                If k > 0 Then
                    Dim ga As Double = gamma(k) * rad
                    c = -Math.Sin(de) * Math.Cos(fi) * Math.Cos(ga) + Math.Cos(de) * Math.Sin(fi) * Math.Cos(ga) * Math.Cos(om) + Math.Cos(de) * Math.Sin(ga) * Math.Sin(om)
                End If
                w(o, k) = Math.Max(c, 0) + 0.3 * sinA
                sw(k) += w(o, k)
            Next
        Next
        For o As Integer = 0 To 23
            For k As Integer = 0 To 8
                If sw(k) > 0 Then ris(o, k) = 1000 * irr(k) * w(o, k) / sw(k)
            Next
        Next
        Return ris
    End Function
#End Region

#Region "Archivi"
    ''' <summary>Archivio dei dati climatici della norma (DB\clima.mdb nella cartella del programma).</summary>
    Public ReadOnly Property ConnCli As OleDbConnection
        Get
            If mConnCli Is Nothing Then mConnCli = New OleDbConnection(StringaConn(TipoConn.OleDb, percorsoAppl & "\DB\clima.mdb", ""))
            Return mConnCli
        End Get
    End Property

    ''' <summary>Archivio delle località utente (percorsoDb\climaUte.mdb, copiato dal modello se manca).</summary>
    Public ReadOnly Property ConnCliUte As OleDbConnection
        Get
            Dim sFile As String = percorsoDb & "\climaUte.mdb"
            If mConnCliUte Is Nothing OrElse (mConnCliUte.State = ConnectionState.Closed AndAlso mConnCliUte.ConnectionString <> StringaConn(TipoConn.OleDb, sFile, "")) Then
                If Not File.Exists(sFile.Replace("\"c, Path.DirectorySeparatorChar)) Then
                    Directory.CreateDirectory(percorsoDb.Replace("\"c, Path.DirectorySeparatorChar))
                    File.Copy((percorsoAppl & "\DB\climaUte.mdb").Replace("\"c, Path.DirectorySeparatorChar), sFile.Replace("\"c, Path.DirectorySeparatorChar))
                End If
                mConnCliUte = New OleDbConnection(StringaConn(TipoConn.OleDb, sFile, ""))
            End If
            Return mConnCliUte
        End Get
    End Property

    ''' <summary>Esegue una SELECT con parametri posizionali e passa ogni riga a leggiRiga; apre e richiude la connessione se era chiusa.</summary>
    Protected Shared Sub Leggi(cnn As IDbConnection, sql As String, par As Object(), leggiRiga As Action(Of IDataReader))
        Dim bApri As Boolean = cnn.State <> ConnectionState.Open
        If bApri Then cnn.Open()
        Try
            Using cmd As IDbCommand = cnn.CreateCommand
                cmd.CommandText = sql
                For Each p As Object In par
                    Dim prm As IDbDataParameter = cmd.CreateParameter
                    prm.Value = p
                    cmd.Parameters.Add(prm)
                Next
                Using DR As IDataReader = cmd.ExecuteReader
                    While DR.Read
                        leggiRiga(DR)
                    End While
                End Using
            End Using
        Finally
            If bApri Then cnn.Close()
        End Try
    End Sub

    Protected Shared Function Num(v As Object, Optional def As Double = 0) As Double
        Return If(IsDBNull(v) OrElse v Is Nothing, def, Convert.ToDouble(v))
    End Function

    ''' <summary>Carica il comune mID dall'archivio della norma.</summary>
    Private Sub ApriComune()
        Dim sig As String = ""
        Leggi(ConnCli, "SELECT comune, sigla, alt, latGr, latMin, latSec, longGr, longMin, longSec, fuso, GG, GG2016 FROM comuni WHERE ID=?", {mID},
              Sub(DR)
                  Comune = DR("comune").ToString
                  mAltCom = Num(DR("alt")) : mAlt = mAltCom
                  LatGr = Num(DR("latGr")) : LatMin = CInt(Num(DR("latMin"))) : LatSec = CInt(Num(DR("latSec")))
                  LongGr = Num(DR("longGr")) : LongMin = CInt(Num(DR("longMin"))) : LongSec = CInt(Num(DR("longSec")))
                  FusoOrario = CInt(Num(DR("fuso"), 1))
                  mGG94 = Num(DR("GG")) : mGG16 = Num(DR("GG2016"))
                  sig = DR("sigla").ToString
              End Sub)
        Sigla = sig
        SiglaRif = sig
    End Sub

    ''' <summary>Medie mensili della provincia di riferimento per la norma scelta (senza righe della UNI 10349:2016 valgono quelle del 1994).</summary>
    Private Sub ApriMesi()
        Leggi(ConnCli, "SELECT alt, Tprog FROM prov WHERE sigla=?", {mSiglaRif}, Sub(DR)
                                                                              mAltRif = Num(DR("alt"))
                                                                              mTprogRif = Num(DR("Tprog"))
                                                                          End Sub)
        Dim n As Integer = 0
        For Each norma As Integer In {mIndNorma, 0}
            Leggi(ConnCli, "SELECT mese, Te, Press, Urel, Vv, Irr0, Irr1, Irr2, Irr3, Irr4, Irr5, Irr6, Irr7, Irr8 FROM climaMese WHERE indNorma=? AND sigla=? ORDER BY mese",
                  {norma, mSiglaRif}, Sub(DR)
                                          Dim m As Integer = CInt(DR("mese"))
                                          mTe(m) = Num(DR("Te")) : mPress(m) = Num(DR("Press")) : mUrel(m) = Num(DR("Urel")) : mVv(m) = Num(DR("Vv"))
                                          For k As Integer = 0 To 8
                                              mIrr(m, k) = Num(DR("Irr" & k))
                                          Next
                                          n += 1
                                      End Sub)
            If n > 0 Then Exit For
        Next
        Aggiorna()
    End Sub

    ''' <summary>Legge da cnn (archivio utente o file di progetto) l'identità del clima salvata nella tabella prog e carica i dati.</summary>
    Public Sub Apri(cnn As OleDbConnection)
        Leggi(cnn, "SELECT IDcom, alt, sigla, siglaRif, indNorma, indGG FROM prog", {}, AddressOf Apri)
    End Sub

    ''' <summary>Identità del clima da una riga di prog (IDcom, alt, sigla, siglaRif, indNorma, indGG); i dati della norma si rileggono dall'archivio.</summary>
    Public Sub Apri(DR As IDataReader)
        mIndNorma = CInt(DR("indNorma"))
        IndGG = CByte(DR("indGG"))
        mID = CInt(DR("IDcom"))
        If mIndNorma < 0 Then Exit Sub
        ApriComune()
        mSiglaRif = DR("siglaRif").ToString
        ApriMesi()
        Alt = Num(DR("alt"))
    End Sub

    ''' <summary>Carica la località utente ID da cnn (archivio utente o file di progetto, OleDb o SQLite): anagrafica e medie mensili.</summary>
    Public Overridable Sub ApriUte(cnn As IDbConnection, ID As Integer)
        mID = ID
        mIndNorma = -1
        mTprogUte = Double.NaN
        Leggi(cnn, "SELECT nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso, Tprog FROM localita WHERE IDloc=?", {ID},
              Sub(DR)
                  Comune = DR("nome").ToString
                  LatGr = Num(DR("latGr")) : LatMin = CInt(Num(DR("latMin"))) : LatSec = CInt(Num(DR("latSec")))
                  LongGr = Num(DR("longGr")) : LongMin = CInt(Num(DR("longMin"))) : LongSec = CInt(Num(DR("longSec")))
                  mAlt = Num(DR("alt")) : FusoOrario = CInt(Num(DR("fuso"), 1))
                  mTprogUte = Num(DR("Tprog"), Double.NaN)
              End Sub)
        Leggi(cnn, "SELECT mese, Te, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv FROM datiMensili WHERE IDloc=?", {ID},
              Sub(DR)
                  Dim m As Integer = CInt(DR("mese"))
                  mTe(m) = Num(DR("Te")) : mPress(m) = Num(DR("P")) : mUrel(m) = Num(DR("UR")) / 100 : mVv(m) = Num(DR("Vv"))
                  If mPress(m) <= 0 Then mPress(m) = mUrel(m) * PressSat(mTe(m))
                  For k As Integer = 0 To 8
                      mIrr(m, k) = Num(DR(NomiIrr(k))) * 24 / 1000
                  Next
              End Sub)
        FineApriUte()
    End Sub

    ''' <summary>Colonne delle irradianze nell'archivio utente, nell'ordine delle esposizioni 0..8.</summary>
    Protected Shared ReadOnly NomiIrr As String() = {"Igh", "I_S", "I_SE", "I_E", "I_NE", "I_N", "I_NO", "I_O", "I_SO"}

    ''' <summary>Senza temperatura di progetto nell'archivio vale la minima mensile.</summary>
    Protected Sub FineApriUte()
        mTprogRif = If(Double.IsNaN(mTprogUte), Enumerable.Range(1, 12).Min(Function(m) mTe(m)), mTprogUte)
        Aggiorna()
    End Sub

    ''' <summary>Scrive in cnn la località utente corrente (anagrafica e dati), sostituendo quella con lo stesso ID.</summary>
    Public Sub SalvaUte(cnn As OleDbConnection)
        Dim bApri As Boolean = cnn.State <> ConnectionState.Open
        If bApri Then cnn.Open()
        Dim tr As OleDbTransaction = cnn.BeginTransaction
        Try
            For Each t As String In {"localita", "datiMensili", "datiOrari"}
                Esegui(cnn, tr, $"DELETE FROM {t} WHERE IDloc=?", {mID})
            Next
            Esegui(cnn, tr, "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso, Tprog) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                   {mID, Comune, LatGr, LatMin, LatSec, LongGr, LongMin, LongSec, mAlt, FusoOrario, mTprogRif})
            SalvaDati(cnn, tr)
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        Finally
            If bApri Then cnn.Close()
        End Try
    End Sub

    Protected Shared Sub Esegui(cnn As OleDbConnection, tr As OleDbTransaction, sql As String, par As Object())
        Using cmd As New OleDbCommand(sql, cnn, tr)
            For Each p As Object In par
                cmd.Parameters.AddWithValue("?", p)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Dati della località utente: le 12 medie mensili (irradianze in W/m² medi, UR in %).</summary>
    Protected Overridable Sub SalvaDati(cnn As OleDbConnection, tr As OleDbTransaction)
        For m As Integer = 1 To 12
            Dim v As New List(Of Object) From {mID, m, mTe(m)}
            v.AddRange(Enumerable.Range(0, 9).Select(Function(k) CObj(mIrr(m, k) * 1000 / 24)))
            v.AddRange({mPress(m), mUrel(m) * 100, mVv(m)})
            Esegui(cnn, tr, "INSERT INTO datiMensili (IDloc, mese, Te, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", v.ToArray)
        Next
    End Sub

    ''' <summary>Ricalcolo dopo un cambio dei dati (le classi derivate rigenerano i dati orari).</summary>
    Protected Overridable Sub Aggiorna()
    End Sub
#End Region

#Region "Importazione da Excel"
    ''' <summary>Sceglie un file Excel e apre la maschera di importazione; True se una località è stata importata.</summary>
    Public Function Importa() As Boolean
        Using dlg As New OpenFileDialog With {.Filter = "File Excel (*.xlsx)|*.xlsx", .Title = "Importa dati climatici da Excel"}
            If dlg.ShowDialog <> DialogResult.OK Then Return False
            mImportato = False
            Using f As New FrmImportaExcel With {.Tag = dlg.FileName}
                f.ShowDialog()
            End Using
            Return mImportato
        End Using
    End Function

    ''' <summary>
    ''' Importa dalla griglia dt, a partire dalla riga rigaIni (1 = prima riga), le grandezze scelte in dati
    ''' (indice = riga di FrmImportaExcel, col = colonna 1 = A) come nuova località dell'archivio utente:
    ''' 12 righe mensili per il clima mensile, 8760 righe orarie per quello orario.
    ''' </summary>
    Public Sub Importa(dt As DataTable, rigaIni As Integer, dati() As (selez As Boolean, col As Integer), prg As ProgressBar, lbl As Label)
        Dim n As Integer = NumRigheImporta()
        If dt Is Nothing OrElse dt.Rows.Count < rigaIni - 1 + n Then
            MessageBox.Show($"Il foglio deve contenere {n} righe di dati a partire dalla riga {rigaIni}.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim v(n - 1, 17) As Double
        For r As Integer = 0 To n - 1
            For q As Integer = 0 To 17
                If dati(q).selez AndAlso dati(q).col > 0 Then v(r, q) = Val(dt.Rows(rigaIni - 1 + r)(dati(q).col - 1).ToString)
            Next
        Next
        Dim cnn As OleDbConnection = ConnCliUte
        Dim bApri As Boolean = cnn.State <> ConnectionState.Open
        If bApri Then cnn.Open()
        Try
            Dim IDnuovo As Integer = 1
            Leggi(cnn, "SELECT MAX(IDloc) AS M FROM localita", {}, Sub(DR) IDnuovo = CInt(Num(DR("M"))) + 1)
            mID = IDnuovo : mIndNorma = -1
            Dim tr As OleDbTransaction = cnn.BeginTransaction
            Esegui(cnn, tr, "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                   {mID, Comune, LatGr, LatMin, LatSec, LongGr, LongMin, LongSec, mAlt, FusoOrario})
            If prg IsNot Nothing Then prg.Maximum = n : prg.Value = 0
            For r As Integer = 0 To n - 1
                ScriviRigaImporta(cnn, tr, r, Enumerable.Range(0, 18).Select(Function(q) v(r, q)).ToArray)
                If prg IsNot Nothing AndAlso (r Mod 100 = 0 OrElse r = n - 1) Then
                    prg.Value = r + 1
                    If lbl IsNot Nothing Then lbl.Text = $"{r + 1} / {n}"
                    Application.DoEvents()
                End If
            Next
            tr.Commit()
        Finally
            If bApri Then cnn.Close()
        End Try
        mImportato = True
        ApriUte(cnn, mID)
    End Sub

    Protected Overridable Function NumRigheImporta() As Integer
        Return 12
    End Function

    ''' <summary>Una riga importata (v nell'ordine delle 18 grandezze di FrmImportaExcel).</summary>
    Protected Overridable Sub ScriviRigaImporta(cnn As OleDbConnection, tr As OleDbTransaction, r As Integer, v As Double())
        Esegui(cnn, tr, "INSERT INTO datiMensili (IDloc, mese, Te, Idh, Idif, Igh, I_S, I_SE, I_E, I_NE, I_N, I_NO, I_O, I_SO, P, UR, Vv) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
               {mID, r + 1, v(0), v(2), v(3), v(4), v(5), v(6), v(7), v(8), v(9), v(10), v(11), v(12), v(13), v(14), v(15)})
    End Sub
#End Region

    ''' <summary>Copia l'identità e i dati di c (per cambiare fra clima mensile e orario senza rileggere).</summary>
    Friend Sub CopiaDa(c As ClsClima)
        mID = c.mID : mIndNorma = c.mIndNorma : mSigla = c.mSigla : mSiglaRif = c.mSiglaRif : mProv = c.mProv : mRegione = c.mRegione
        mAlt = c.mAlt : mAltRif = c.mAltRif : mTprogRif = c.mTprogRif : mAltCom = c.mAltCom : mGG94 = c.mGG94 : mGG16 = c.mGG16
        Comune = c.Comune : IndGG = c.IndGG : FusoOrario = c.FusoOrario
        LatGr = c.LatGr : LatMin = c.LatMin : LatSec = c.LatSec : LongGr = c.LongGr : LongMin = c.LongMin : LongSec = c.LongSec
        mTe = CType(c.mTe.Clone, Double()) : mPress = CType(c.mPress.Clone, Double()) : mUrel = CType(c.mUrel.Clone, Double())
        mVv = CType(c.mVv.Clone, Double()) : mIrr = CType(c.mIrr.Clone, Double(,))
        Aggiorna()
    End Sub
End Class
