Imports System.Data.SQLite

''' <summary>
''' Strato di materiale: resistenza (UNI EN ISO 6946, intercapedini d'aria INA/LZR con l'appendice D),
''' matrice di trasferimento (UNI EN ISO 13786), vapore, curva c(T) dei PCM, dati igrotermici e LCA.
''' </summary>
Public Class ClsMateriale
    Private Const sigma As Double = 0.0000000567
    Public ID As Integer
    Public cat As String = "", Descr As String = "", azienda As String = ""
    Public Spess, Lambda, Rho, C As Double
    ''' <summary>Fattore di resistenza al vapore; -1 = Sd variabile con l'umidità (CarDina.Sd).</summary>
    Public Mu As Double
    Public bUte As Byte
    ''' <summary>Intercapedini: 0 non ventilata, 1 debolmente, 2 fortemente ventilata; areaVent [mm²/m].</summary>
    Public Vent As Byte
    Public areaVent As Double
    ''' <summary>Risultati intermedi scritti dal calcolo della parete.</summary>
    Public resDebVent, resDebVentEst As Double
    ''' <summary>Mesh degli elementi finiti (scritti da ClsElFin).</summary>
    Public nX As Integer, deltaX As Double
    Public CarDina As New ClsCarDina
    Public DatiSost As New ClsMatSost
    ''' <summary>Orientamento della parete, impostato dal calcolo: decide il verso del flusso nelle intercapedini.</summary>
    Friend OrientParete As Integer = 1
    Private mResFis As Double, epsEst As Double = 0.9, epsInt As Double = 0.9, rigDin As Double
    Private mTcp(), mCp(), mCpDec() As Double

    Private ReadOnly Property Aria As Boolean
        Get
            Return cat = "INA" Or cat = "LZR"
        End Get
    End Property

    ''' <summary>Resistenza invernale [m²K/W].</summary>
    Public ReadOnly Property Res As Double
        Get
            If Aria Then Return ResInterc(10, OrientParete, If(Vent = 2, 2, 0))
            Return If(Lambda > 0, Spess / Lambda, mResFis)
        End Get
    End Property
    ''' <summary>Resistenza estiva: intercapedini a 27 °C con il flusso invertito.</summary>
    Public ReadOnly Property ResEst As Double
        Get
            If Not Aria Then Return Res
            Return ResInterc(27, If(OrientParete < 1, -1 - OrientParete, OrientParete), If(Vent = 2, 2, 0))
        End Get
    End Property

    ''' <summary>
    ''' Resistenza di un'intercapedine alla temperatura media Tm [°C]: 1/(ha+hr) per vent 0, resistenza
    ''' superficiale dell'aria ferma per vent 2. orient &gt; 0 flusso orizzontale, 0 e -2 ascendente, -1 discendente.
    ''' </summary>
    Public Function ResInterc(Tm As Double, orient As Integer, vent As Integer) As Double
        If vent = 2 Then Return If(orient > 0, 0.13, If(orient = -1, 0.17, 0.1))
        If Spess <= 0 Then Return mResFis
        Dim d As Double = Spess * 1000 'mm
        Dim ha As Double
        If orient > 0 Then
            ha = Math.Max(1.25, 25 / d)
        ElseIf orient = -1 Then
            ha = Math.Max(0.12 * Math.Pow(d, -0.44), 25 / d)
        Else
            ha = Math.Max(1.95, 25 / d)
        End If
        Dim E As Double = 1 / (1 / epsEst + 1 / epsInt - 1)
        Dim hr As Double = E * 4 * sigma * Math.Pow(Tm + 273.15, 3)
        Return 1 / (ha + hr)
    End Function

    Public ReadOnly Property MassaSup As Double
        Get
            Return Rho * Spess
        End Get
    End Property
    ''' <summary>Spessore d'aria equivalente Sd = μ·d [m].</summary>
    Public ReadOnly Property SpEq As Double
        Get
            Return Mu * Spess
        End Get
    End Property
    ''' <summary>Sd [m] all'umidità relativa ur [%] dalla tabella misurata, altrimenti μ·d.</summary>
    Public Function SdVar(ur As Double) As Double
        If CarDina.Sd.X IsNot Nothing AndAlso CarDina.Sd.X.Length > 0 Then Return CarDina.Sd.V(ur)
        Return SpEq
    End Function

    ''' <summary>Matrice di trasferimento invernale (T = 86400 s).</summary>
    Public ReadOnly Property Matr As ClsMatrCompl
        Get
            Return Matrice(Res)
        End Get
    End Property
    ''' <summary>Matrice estiva: per le intercapedini con ResEst.</summary>
    Public ReadOnly Property MatrEst As ClsMatrCompl
        Get
            Return Matrice(ResEst)
        End Get
    End Property
    Private Function Matrice(R As Double) As ClsMatrCompl
        If Aria OrElse Lambda <= 0 OrElse Rho * C <= 0 OrElse Spess <= 0 Then Return CalcoliParete.MatrRes(R)
        Dim delta As Double = Math.Sqrt(Lambda * 86400 / (Math.PI * Rho * C))
        Dim xi As Double = Spess / delta
        Dim ch = Math.Cosh(xi), sh = Math.Sinh(xi), co = Math.Cos(xi), si = Math.Sin(xi)
        Dim m As New ClsMatrCompl
        m.Z11 = New ClsCompl(ch * co, sh * si)
        m.Z22 = New ClsCompl(ch * co, sh * si)
        m.Z12 = New ClsCompl(-delta / (2 * Lambda) * (sh * co + ch * si), -delta / (2 * Lambda) * (ch * si - sh * co))
        m.Z21 = New ClsCompl(-Lambda / delta * (sh * co - ch * si), -Lambda / delta * (sh * co + ch * si))
        Return m
    End Function

#Region "PCM: curva c(T) dalla tabella cp (IDcurva = ID), indici da 1"
    Public ReadOnly Property DimVett As Integer
        Get
            CaricaCp()
            Return mTcp.Length - 1
        End Get
    End Property
    Public ReadOnly Property Tcp(i As Integer) As Double
        Get
            CaricaCp()
            Return mTcp(i)
        End Get
    End Property
    Public ReadOnly Property Cp(i As Integer) As Double
        Get
            CaricaCp()
            Return mCp(i)
        End Get
    End Property
    Public ReadOnly Property CpDec(i As Integer) As Double
        Get
            CaricaCp()
            Return mCpDec(i)
        End Get
    End Property
    ''' <summary>Legge la curva dall'archivio utente o, per i materiali predefiniti, dall'archivio principale.</summary>
    Private Sub CaricaCp()
        If mTcp IsNot Nothing Then Exit Sub
        Dim t As New List(Of Double()) From {New Double() {0, 0, 0}}
        For Each cnn As IDbConnection In {ZenvozoIO.connUte, ZenvozoIO.conn}
            If t.Count > 1 OrElse cnn.State <> ConnectionState.Open Then Continue For
            If cnn Is ZenvozoIO.conn AndAlso bUte = 1 Then Continue For
            Try
                Using cmd = Comando(cnn, "SELECT T, Cp, CpDec FROM cp WHERE IDcurva=@ID ORDER BY T", ID)
                    Using DR = cmd.ExecuteReader
                        While DR.Read
                            t.Add({CDbl(DR(0)), CDbl(DR(1)), If(IsDBNull(DR(2)), CDbl(DR(1)), CDbl(DR(2)))})
                        End While
                    End Using
                End Using
            Catch ex As Common.DbException
            End Try
        Next
        mTcp = t.Select(Function(r) r(0)).ToArray
        mCp = t.Select(Function(r) r(1)).ToArray
        mCpDec = t.Select(Function(r) r(2)).ToArray
    End Sub
#End Region

#Region "Archivi"
    ''' <summary>Legge le colonne presenti di una riga materiali o paretiMat.</summary>
    Public Sub Apri(DR As IDataReader)
        For i As Integer = 0 To DR.FieldCount - 1
            If IsDBNull(DR(i)) Then Continue For
            Dim v = DR(i)
            Select Case DR.GetName(i).ToLower
                Case "id" : ID = CInt(v)
                Case "cat" : cat = v.ToString
                Case "descr" : Descr = v.ToString
                Case "azienda" : azienda = v.ToString
                Case "spess" : Spess = CDbl(v)
                Case "lambda" : Lambda = CDbl(v)
                Case "rho" : Rho = CDbl(v)
                Case "c" : C = CDbl(v)
                Case "mu" : Mu = CDbl(v)
                Case "res" : mResFis = CDbl(v)
                Case "epsest" : epsEst = CDbl(v)
                Case "epsint" : epsInt = CDbl(v)
                Case "rigdin" : rigDin = CDbl(v)
                Case "vent" : Vent = CByte(v)
                Case "areavent" : areaVent = CDbl(v)
                Case "bute" : bUte = CByte(v)
                Case "bdina" : CarDina.Bdina = CByte(v)
            End Select
        Next
    End Sub

    ''' <summary>Strato nr di una parete nella tabella degli strati (paretiMat).</summary>
    Friend Sub SalvaStrato(cnn As IDbConnection, tabella As String, IDpar As Integer, nr As Integer)
        Using cmd = Comando(cnn, $"INSERT INTO {tabella} (IDpar, nr, ID, cat, descr, azienda, spess, rho, lambda, c, mu, res, epsEst, epsInt, rigDin, vent, areaVent, bUte) " &
                "VALUES (@IDpar, @nr, @ID, @cat, @descr, @azienda, @spess, @rho, @lambda, @c, @mu, @res, @epsEst, @epsInt, @rigDin, @vent, @areaVent, @bUte)",
                IDpar, nr, ID, cat, Descr, azienda, Spess, Rho, Lambda, C, Mu, Res, epsEst, epsInt, rigDin, Vent, areaVent, bUte)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Salva il materiale nell'archivio utente (riga nr 0 della tabella materiali, nuovo ID se assente)
    ''' e i suoi dati LCA (matSost) e igrotermici (carDina).
    ''' </summary>
    Public Sub Salva(cnn As SQLiteConnection, tabella As String)
        Using tr = cnn.BeginTransaction
            If ID = 0 Then
                Using cmd As New SQLiteCommand($"SELECT IFNULL(MAX(ID), 0) + 1 FROM {tabella}", cnn, tr)
                    ID = CInt(cmd.ExecuteScalar)
                End Using
            End If
            Using cmd = Comando(cnn, $"DELETE FROM {tabella} WHERE ID=@ID AND nr=0", ID)
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            End Using
            Using cmd = Comando(cnn, $"INSERT INTO {tabella} (ID, nr, azienda, cat, descr, spess, rho, lambda, c, mu, rigDin, epsEst, epsInt, bDina) " &
                    "VALUES (@ID, 0, @azienda, @cat, @descr, @spess, @rho, @lambda, @c, @mu, @rigDin, @epsEst, @epsInt, @bDina)",
                    ID, azienda, cat, Descr, Spess, Rho, Lambda, C, Mu, rigDin, epsEst, epsInt, CarDina.Bdina)
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            End Using
            DatiSost.Salva(cnn, tr, ID)
            CarDina.Salva(cnn, tr, ID, 0)
            tr.Commit()
        End Using
    End Sub
#End Region

    Public Function Clone() As ClsMateriale
        Dim cp As ClsMateriale = MemberwiseClone()
        cp.CarDina = CarDina.Clone
        cp.DatiSost = DatiSost.Clone
        cp.mTcp = mTcp?.ToArray : cp.mCp = mCp?.ToArray : cp.mCpDec = mCpDec?.ToArray
        Return cp
    End Function
End Class
