Imports System.Data.OleDb
Imports System.Data.SQLite

''' <summary>
''' Condizioni al contorno mensili di una struttura e verifica del rischio di muffa e di condensa
''' superficiale (UNI EN ISO 13788, punto 5). I risultati si ricalcolano a ogni lettura.
''' Codici del lato esterno (BsupE) e interno (BsupI): 0 riscaldato, 1 non riscaldato, 2 terreno,
''' 3 vespaio aerato, 4 esterno.
''' </summary>
Public Class ClsCondSup
    ''' <summary>Resistenza superficiale interna per la verifica [m²K/W] (UNI EN ISO 13788).</summary>
    Private Const Rsi As Double = 0.25
    ''' <summary>b_tr dei locali non riscaldati (UNI/TS 11300-1), indice = TipoAmbNrisc.</summary>
    Private Shared ReadOnly BtrTab As Double() = {1, 1, 0.9, 0.7, 0.4, 0.5, 0.6, 0.8, 0.5, 0.8, 0, 1}

    Private mClima As ClsClima
    Private mTipoAmbNrisc As Integer = 0

    Public BsupE As Byte = 4
    Public BsupI As Byte = 0
    Public Orient As Integer = 1
    ''' <summary>Conduttanza senza la resistenza superficiale esterna [W/m²K].</summary>
    Public Up As Double
    Public controTerra As New ClsTerra
    ''' <summary>1 = segue le condizioni interne del progetto (Prog.CondInt).</summary>
    Public bDefault As Byte = 1
    ''' <summary>0 classe di concentrazione, 1 temperatura e umidità fisse, 2 produzione di vapore.</summary>
    Public TipoCalcSup As Byte = 0
    Public IndClass As Byte = 3
    Public Tint As Double = 20
    ''' <summary>Umidità relativa interna [%].</summary>
    Public PhiI As Double = 65
    ''' <summary>Volume dell'ambiente [m³] e produzione di vapore [kg/h].</summary>
    Public Vol As Double = 0
    Public G As Double = 0.4
    ''' <summary>Ricambio d'aria n costante, oppure n = RicAria0 + RicAria1·θe (UNI 10350) [1/h].</summary>
    Public RicAria As Double = 0.5
    Public RicAria0 As Double = 0.2
    Public RicAria1 As Double = 0.04
    Public Nconst As Byte = 1
    Public Btr As Double = 1

    Public Sub New()
    End Sub

    Public Sub New(cli As ClsClima)
        mClima = cli
    End Sub

    ''' <summary>Clima di riferimento; senza clima proprio vale quello del progetto.</summary>
    Public Property Clima As ClsClima
        Get
            Return If(mClima, ZenvozoIO.Prog?.Clima)
        End Get
        Set(value As ClsClima)
            mClima = value
        End Set
    End Property

    ''' <summary>Tipo di locale non riscaldato (1..11); imposta b_tr al valore del prospetto.</summary>
    Public Property TipoAmbNrisc As Integer
        Get
            Return mTipoAmbNrisc
        End Get
        Set(value As Integer)
            mTipoAmbNrisc = value
            If value >= 1 AndAlso value < BtrTab.Length Then Btr = BtrTab(value)
        End Set
    End Property

    ''' <summary>Incremento di pressione di vapore per θe ≥ 20 °C e per θe ≤ 0 °C [Pa], classe IndClass con il fattore 1,10.</summary>
    Public ReadOnly Property DpMin As Double
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property DpMax As Double
        Get
            Return 1.1 * 270 * IndClass
        End Get
    End Property

    Public ReadOnly Property Te(m As Integer) As Double
        Get
            Select Case BsupE
                Case 0 : Return Ti(m)
                Case 1 : Return Ti(m) - Btr * (Ti(m) - Clima.Te(m))
                Case 2, 3 : Return Clima.Tme
                Case Else : Return Clima.Te(m)
            End Select
        End Get
    End Property

    Public ReadOnly Property Pe(m As Integer) As Double
        Get
            Return If(BsupE = 0, Pi(m), Clima.Press(m))
        End Get
    End Property

    Public ReadOnly Property URe(m As Integer) As Double
        Get
            Return Pe(m) / PressSat(Te(m))
        End Get
    End Property

    ''' <summary>Temperatura interna: Tint nei mesi di riscaldamento, altrimenti quella esterna.</summary>
    Public ReadOnly Property Ti(m As Integer) As Double
        Get
            Return If(Clima.Risc(m) > 0, Tint, Clima.Te(m))
        End Get
    End Property

    Public ReadOnly Property Pi(m As Integer) As Double
        Get
            Dim tEst As Double = If(BsupE = 0, Clima.Te(m), Te(m))
            Dim pEst As Double = Clima.Press(m)
            Select Case TipoCalcSup
                Case 1
                    Return PhiI / 100 * PressSat(Ti(m))
                Case 2
                    Dim n As Double = If(Nconst = 1, RicAria, RicAria0 + RicAria1 * tEst)
                    If n * Vol <= 0 Then Return pEst
                    Return pEst + 462 * ((Ti(m) + tEst) / 2 + 273) * G / (n * Vol)
                Case Else
                    Return pEst + DeltaP(tEst)
            End Select
        End Get
    End Property

    Public ReadOnly Property URi(m As Integer) As Double
        Get
            Return Pi(m) / PressSat(Ti(m))
        End Get
    End Property

    ''' <summary>Pressione di saturazione minima accettabile in superficie (φ ≤ 80 %).</summary>
    Public ReadOnly Property Psat80(m As Integer) As Double
        Get
            Return Pi(m) / 0.8
        End Get
    End Property

    Public ReadOnly Property TsupMin80(m As Integer) As Double
        Get
            Return TempSat(Psat80(m))
        End Get
    End Property

    Public ReadOnly Property TsupMin100(m As Integer) As Double
        Get
            Return TempSat(Pi(m))
        End Get
    End Property

    Public ReadOnly Property FattTemp80(m As Integer) As Double
        Get
            Return (TsupMin80(m) - Te(m)) / (Ti(m) - Te(m))
        End Get
    End Property

    Public ReadOnly Property FattTemp100(m As Integer) As Double
        Get
            Return (TsupMin100(m) - Te(m)) / (Ti(m) - Te(m))
        End Get
    End Property

    ''' <summary>Mese critico: il fattore più alto fra quelli minori di 1 (0 = nessuno).</summary>
    Public ReadOnly Property IndMese80 As Integer
        Get
            Return MeseCritico(Function(m) FattTemp80(m))
        End Get
    End Property

    Public ReadOnly Property IndMese100 As Integer
        Get
            Return MeseCritico(Function(m) FattTemp100(m))
        End Get
    End Property

    Public ReadOnly Property FrsiMax80 As Double
        Get
            Return If(IndMese80 > 0, FattTemp80(IndMese80), 0)
        End Get
    End Property

    Public ReadOnly Property FrsiMax100 As Double
        Get
            Return If(IndMese100 > 0, FattTemp100(IndMese100), 0)
        End Get
    End Property

    ''' <summary>Resistenza termica totale minima: 1 − Rsi/R ≥ fRsi,max.</summary>
    Public ReadOnly Property ResMin80 As Double
        Get
            Return If(IndMese80 > 0, Rsi / (1 - FrsiMax80), 0)
        End Get
    End Property

    Public ReadOnly Property ResMin100 As Double
        Get
            Return If(IndMese100 > 0, Rsi / (1 - FrsiMax100), 0)
        End Get
    End Property

    Private Function MeseCritico(f As Func(Of Integer, Double)) As Integer
        Dim ind As Integer = 0
        For m As Integer = 1 To 12
            Dim v As Double = f(m)
            If Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) AndAlso v < 1 AndAlso (ind = 0 OrElse v > f(ind)) Then ind = m
        Next
        Return ind
    End Function

    ''' <summary>Incremento di pressione della classe: DpMax per θe ≤ 0, DpMin per θe ≥ 20, lineare fra i due.</summary>
    Private Function DeltaP(t As Double) As Double
        If t <= 0 Then Return DpMax
        If t >= 20 Then Return DpMin
        Return DpMin + (DpMax - DpMin) * (20 - t) / 20
    End Function

    ''' <summary>Temperatura [°C] alla quale la pressione di saturazione vale p [Pa] (inversa di PressSat).</summary>
    Public Shared Function TempSat(p As Double) As Double
        Dim x As Double = Math.Log(p / 610.5)
        If p >= 610.5 Then Return 237.3 * x / (17.269 - x)
        Return 265.5 * x / (21.875 - x)
    End Function

    ''' <summary>Scrive nella griglia dei 12 mesi le condizioni e i fattori; True se un mese ha fRsi ≥ 1.</summary>
    Public Function ScriviRis(grd As DataGridView) As Boolean
        Dim bFrsi As Boolean = False
        For m As Integer = 1 To 12
            Dim v As Double() = {Te(m), Pe(m), URe(m) * 100, UmidAss(Pe(m)), Ti(m), Pi(m), URi(m) * 100, UmidAss(Pi(m)),
                Psat80(m), TsupMin80(m), TsupMin100(m), FattTemp80(m), FattTemp100(m)}
            Dim fmt As String() = {"0.0", "0", "0.0", "0.00", "0.0", "0", "0.0", "0.00", "0", "0.0", "0.0", "0.000", "0.000"}
            With grd.Rows(m - 1)
                For c As Integer = 0 To Math.Min(v.Length, grd.ColumnCount) - 1
                    .Cells(c).Style.ForeColor = Color.Black
                    .Cells(c).Style.BackColor = If(m = IndMese80, Color.Yellow, If(m = IndMese100, Color.LemonChiffon, grd.DefaultCellStyle.BackColor))
                    If c >= 11 AndAlso Not (v(c) > -1000 AndAlso v(c) < 1000) Then
                        .Cells(c).Value = "-"
                    ElseIf c >= 11 AndAlso v(c) >= 1 Then
                        .Cells(c).Value = v(c).ToString(fmt(c)) & "*"
                        .Cells(c).Style.ForeColor = Color.Red
                        bFrsi = True
                    Else
                        .Cells(c).Value = v(c).ToString(fmt(c))
                    End If
                Next
            End With
        Next
        grd.CurrentCell = Nothing
        Return bFrsi
    End Function

    ''' <summary>Copia indipendente, compreso il contatto con il terreno.</summary>
    Public Function Clone() As ClsCondSup
        Dim c As ClsCondSup = DirectCast(MemberwiseClone(), ClsCondSup)
        c.controTerra = controTerra.Clone
        Return c
    End Function

#Region "Archivio"
    Private Const Campi As String = "bsupI, bsupE, orient, tipoCalcSup, indClass, tint, phiI, G, vol, ricAria, ricAria0, ricAria1, nConst, bDefault, tipoAmbNrisc, btr"

    ''' <summary>Legge la riga di condSup della struttura IDpar (0 = condizioni interne del progetto).</summary>
    Public Sub Apri(cnn As OleDbConnection, IDpar As Integer)
        Using cmd As New OleDbCommand("SELECT " & Campi & " FROM condSup WHERE IDpar=?", cnn)
            cmd.Parameters.AddWithValue("@IDpar", IDpar)
            Using DR As IDataReader = cmd.ExecuteReader
                If DR.Read Then Apri(DR)
            End Using
        End Using
    End Sub

    Public Sub Apri(cnn As SQLiteConnection, IDpar As Integer)
        Using cmd As New SQLiteCommand("SELECT " & Campi & " FROM condSup WHERE IDpar=@IDpar", cnn)
            cmd.Parameters.AddWithValue("@IDpar", IDpar)
            Using DR As IDataReader = cmd.ExecuteReader
                If DR.Read Then Apri(DR)
            End Using
        End Using
    End Sub

    Private Sub Apri(DR As IDataReader)
        BsupI = CByte(DR("bsupI")) : BsupE = CByte(DR("bsupE")) : Orient = CInt(DR("orient"))
        TipoCalcSup = CByte(DR("tipoCalcSup")) : IndClass = CByte(DR("indClass"))
        Tint = CDbl(DR("tint")) : PhiI = CDbl(DR("phiI")) : G = CDbl(DR("G")) : Vol = CDbl(DR("vol"))
        RicAria = CDbl(DR("ricAria")) : RicAria0 = CDbl(DR("ricAria0")) : RicAria1 = CDbl(DR("ricAria1"))
        Nconst = CByte(DR("nConst")) : bDefault = CByte(DR("bDefault"))
        mTipoAmbNrisc = CInt(DR("tipoAmbNrisc")) : Btr = CDbl(DR("btr"))
    End Sub

    Public Sub Salva(cnn As IDbConnection, IDpar As Integer)
        Using cmd = Comando(cnn, "INSERT INTO condSup (IDpar, " & Campi & ") VALUES (@IDpar, @" & Campi.Replace(", ", ", @") & ")",
                            IDpar, BsupI, BsupE, Orient, TipoCalcSup, IndClass, Tint, PhiI, G, Vol,
                            RicAria, RicAria0, RicAria1, Nconst, bDefault, mTipoAmbNrisc, Btr)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region
End Class
