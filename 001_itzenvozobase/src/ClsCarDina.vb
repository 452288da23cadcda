Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SQLite

''' <summary>Archivio delle caratteristiche igrotermiche: predefinito o dell'utente.</summary>
Public Enum tematCar
    rif = 0
    ute = 1
End Enum

''' <summary>Tabella misurata y(x) con interpolazione lineare (valori estremi fuori intervallo).</summary>
Public Class ClsTabMis
    Public X() As Double = {}
    Public Vx() As Double = {}
    Public Function V(xx As Double) As Double
        If X Is Nothing OrElse X.Length = 0 Then Return 0
        If xx <= X(0) Then Return Vx(0)
        For i = 1 To X.Length - 1
            If xx <= X(i) Then Return ZenvozoUtil.Interp(xx, X(i - 1), X(i), Vx(i - 1), Vx(i))
        Next
        Return Vx(X.Length - 1)
    End Function
    ''' <summary>Derivata dy/dx del tratto che contiene xx.</summary>
    Public Function DV(xx As Double) As Double
        If X Is Nothing OrElse X.Length < 2 Then Return 0
        Dim i As Integer = 1
        While i < X.Length - 1 AndAlso xx > X(i)
            i += 1
        End While
        Return If(X(i) = X(i - 1), 0, (Vx(i) - Vx(i - 1)) / (X(i) - X(i - 1)))
    End Function
    Public Function Clone() As ClsTabMis
        Return New ClsTabMis With {.X = X?.ToArray, .Vx = Vx?.ToArray}
    End Function
End Class

''' <summary>Conduttività misurata: λ(T) su X/Vx e λ(W) su Y/Vy.</summary>
Public Class ClsLambdaMis
    Inherits ClsTabMis
    Public Y() As Double = {}
    Public Vy() As Double = {}
    ''' <summary>λ(T, W): λ(T) corretta col rapporto λ(W)/λ(W del primo punto); una sola tabella se l'altra è vuota.</summary>
    Public Overloads Function V(T As Double, W As Double) As Double
        Dim tw As New ClsTabMis With {.X = Y, .Vx = Vy}
        If Y Is Nothing OrElse Y.Length = 0 Then Return V(T)
        If X Is Nothing OrElse X.Length = 0 Then Return tw.V(W)
        Return If(Vy(0) = 0, V(T), V(T) * tw.V(W) / Vy(0))
    End Function
    ''' <summary>λ dichiarato: valore della tabella λ(T) a 10 °C.</summary>
    Public ReadOnly Property VxRif As Double
        Get
            Return V(10)
        End Get
    End Property
    Public Shadows Function Clone() As ClsLambdaMis
        Return New ClsLambdaMis With {.X = X?.ToArray, .Vx = Vx?.ToArray, .Y = Y?.ToArray, .Vy = Vy?.ToArray}
    End Function
End Class

''' <summary>
''' Proprietà igrotermiche di un materiale (UNI EN ISO 10456): λ di progetto corretta per temperatura e
''' umidità, curva di assorbimento W(φ), tabelle misurate.
''' </summary>
Public Class ClsCarDina
    ''' <summary>0 nessuna, 1 calcolate (UNI EN ISO 10456), 2 tabelle misurate.</summary>
    Public Bdina As Byte
    ''' <summary>Unità del contenuto d'acqua: 1 kg/kg, altrimenti m³/m³.</summary>
    Public TipoUM As Byte = 1
    Public Ft, Fw, W100, Wrif, LambdaD As Double
    Public UrRif As Double = 0.5, UrProg As Double = 0.8, Tprog As Double = 10
    Private mW50, mW80 As Double
    Public Wmis As New ClsTabMis, Dws As New ClsTabMis, Dww As New ClsTabMis, MuMis As New ClsTabMis, Sd As New ClsTabMis
    Public LambdaMis As New ClsLambdaMis

    Public ReadOnly Property W50 As Double
        Get
            Return mW50
        End Get
    End Property
    Public ReadOnly Property W80 As Double
        Get
            Return mW80
        End Get
    End Property

    ''' <summary>λ di progetto: λD·e^(fT(Tprog-10))·e^(fu(W(URprog)-Wrif)).</summary>
    Public ReadOnly Property LambdaP As Double
        Get
            Return LambdaProg(Tprog, UrProg)
        End Get
    End Property
    Public Function LambdaProg(T As Double, phi As Double) As Double
        If Bdina = 2 Then Return LambdaMis.V(T, W(phi) * If(TipoUM = 1, 1, 1000))
        Return LambdaD * Math.Exp(Ft * (T - 10)) * Math.Exp(Fw * (W(phi) - Wrif))
    End Function

    ''' <summary>Contenuto d'acqua all'umidità relativa phi (frazione), nell'unità TipoUM.</summary>
    Public Function W(phi As Double) As Double
        If Bdina = 2 Then Return Wmis.V(If(Wmis.X.LastOrDefault > 1, phi * 100, phi))
        Return CurvaW.V(phi)
    End Function
    ''' <summary>dW/dφ.</summary>
    Public Function DWphi(phi As Double) As Double
        If Bdina = 2 Then Return Wmis.DV(If(Wmis.X.LastOrDefault > 1, phi * 100, phi)) * If(Wmis.X.LastOrDefault > 1, 100, 1)
        Return CurvaW.DV(phi)
    End Function
    ''' <summary>Coefficiente di trasporto liquido [m²/s] al contenuto d'acqua W(phi) in kg/m³.</summary>
    Public Function Dw(phi As Double, rho As Double) As Double
        Return Dws.V(W(phi) * If(TipoUM = 1, rho, 1000))
    End Function
    Private ReadOnly Property CurvaW As ClsTabMis
        Get
            Return New ClsTabMis With {.X = {0, 0.5, 0.8, 1}, .Vx = {0, mW50, mW80, W100}}
        End Get
    End Property

    ''' <summary>Legge i dati del materiale IDmat (riga nr) dalle tabelle carDina e carDinaCurva.</summary>
    Public Sub Apri(cnn As SQLiteConnection, IDmat As Integer, tema As tematCar, nr As Integer)
        Using cmd As New SQLiteCommand("SELECT * FROM carDina WHERE IDmat=@IDmat AND nr=@nr", cnn)
            cmd.Parameters.AddWithValue("@IDmat", IDmat)
            cmd.Parameters.AddWithValue("@nr", nr)
            Using DR = cmd.ExecuteReader
                If DR.Read Then
                    For i = 0 To DR.FieldCount - 1
                        If IsDBNull(DR(i)) Then Continue For
                        Dim v As Double = CDbl(DR(i))
                        Select Case DR.GetName(i).ToLower
                            Case "bdina" : Bdina = v
                            Case "tipo" : Tipo = v
                            Case "tipoum" : TipoUM = v
                            Case "ft" : Ft = v
                            Case "fw" : Fw = v
                            Case "w50" : mW50 = v
                            Case "w80" : mW80 = v
                            Case "w100" : W100 = v
                            Case "wrif" : Wrif = v
                            Case "urrif" : UrRif = v
                            Case "urprog" : UrProg = v
                            Case "tprog" : Tprog = v
                            Case "lambdad" : LambdaD = v
                        End Select
                    Next
                End If
            End Using
            cmd.CommandText = "SELECT curva, X, V FROM carDinaCurva WHERE IDmat=@IDmat AND nr=@nr ORDER BY curva, X"
            Dim punti As New List(Of (c As String, x As Double, v As Double))
            Using DR = cmd.ExecuteReader
                While DR.Read
                    punti.Add((DR.GetString(0), DR.GetDouble(1), DR.GetDouble(2)))
                End While
            End Using
            Dim tab = Function(nome As String) punti.Where(Function(p) p.c = nome)
            For Each t In {("Wmis", Wmis), ("Dws", Dws), ("Dww", Dww), ("MuMis", MuMis), ("Sd", Sd), ("LambdaT", CType(LambdaMis, ClsTabMis))}
                t.Item2.X = tab(t.Item1).Select(Function(p) p.x).ToArray
                t.Item2.Vx = tab(t.Item1).Select(Function(p) p.v).ToArray
            Next
            LambdaMis.Y = tab("LambdaW").Select(Function(p) p.x).ToArray
            LambdaMis.Vy = tab("LambdaW").Select(Function(p) p.v).ToArray
        End Using
    End Sub

    ''' <summary>Scrive i dati del materiale IDmat (riga nr) nelle tabelle carDina e carDinaCurva, al posto dei precedenti.</summary>
    Public Sub Salva(cnn As SQLiteConnection, tr As SQLiteTransaction, IDmat As Integer, nr As Integer)
        Using cmd As New SQLiteCommand("DELETE FROM carDina WHERE IDmat=@IDmat AND nr=@nr", cnn, tr)
            cmd.Parameters.AddWithValue("@IDmat", IDmat)
            cmd.Parameters.AddWithValue("@nr", nr)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM carDinaCurva WHERE IDmat=@IDmat AND nr=@nr"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO carDina (IDmat, nr, Bdina, Tipo, TipoUM, Ft, Fw, W100, Wrif, UrRif, UrProg, Tprog, LambdaD) " &
                "VALUES (@IDmat, @nr, @Bdina, @Tipo, @TipoUM, @Ft, @Fw, @W100, @Wrif, @UrRif, @UrProg, @Tprog, @LambdaD)"
            For Each v In {("@Bdina", CDbl(Bdina)), ("@Tipo", mTipo), ("@TipoUM", TipoUM), ("@Ft", Ft), ("@Fw", Fw), ("@W100", W100), ("@Wrif", Wrif),
                           ("@UrRif", UrRif), ("@UrProg", UrProg), ("@Tprog", Tprog), ("@LambdaD", LambdaD)}
                cmd.Parameters.AddWithValue(v.Item1, v.Item2)
            Next
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO carDinaCurva (IDmat, nr, curva, X, V) VALUES (@IDmat, @nr, @curva, @X, @V)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@IDmat", IDmat)
            cmd.Parameters.AddWithValue("@nr", nr)
            Dim pc = cmd.Parameters.Add("@curva", DbType.String), px = cmd.Parameters.Add("@X", DbType.Double), pv = cmd.Parameters.Add("@V", DbType.Double)
            For Each t In {("Wmis", Wmis), ("Dws", Dws), ("Dww", Dww), ("MuMis", MuMis), ("Sd", Sd), ("LambdaT", CType(LambdaMis, ClsTabMis)),
                           ("LambdaW", New ClsTabMis With {.X = LambdaMis.Y, .Vx = LambdaMis.Vy})}
                For i = 0 To If(t.Item2.X?.Length, 0) - 1
                    pc.Value = t.Item1 : px.Value = t.Item2.X(i) : pv.Value = t.Item2.Vx(i)
                    cmd.ExecuteNonQuery()
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Tipi di materiale (UNI EN ISO 10456, prospetti 4 e 5): contenuto d'acqua a 23 °C con UR 50% e
    ''' 80% (u in kg/kg, o ψ in m³/m³ se ψ), coefficiente fu (o fψ) e coefficiente di temperatura fT.
    ''' L'ordine è quello dell'elenco dei materiali della maschera, a partire da 1.
    ''' </summary>
    Private Shared ReadOnly TipiMat As (psi As Boolean, w50 As Double, w80 As Double, fw As Double, ft As Double)() = {
        (True, 0, 0, 4, 0.0046), (True, 0, 0, 4, 0.004), (True, 0, 0, 4, 0.0035),
        (True, 0, 0, 4, 0.0056), (True, 0, 0, 4, 0.0036), (True, 0, 0, 4, 0.0033), (True, 0, 0, 4, 0.003),
        (True, 0, 0, 2.5, 0.0043), (True, 0, 0, 2.5, 0.0039), (True, 0, 0, 2.5, 0.0035),
        (True, 0, 0, 6, 0.0055), (True, 0, 0, 6, 0.0028), (True, 0, 0, 5, 0.0036), (True, 0, 0, 5, 0.004),
        (False, 0, 0, 0, 0.0025), (False, 0.02, 0.03, 0.8, 0.0035), (False, 0.03, 0.05, 1.8, 0.0026),
        (False, 0.008, 0.011, 6, 0.0036), (False, 0.11, 0.18, 0.5, 0.0045), (False, 0.11, 0.18, 0.5, 0.0037),
        (True, 0.03, 0.05, 4, 0.0025), (True, 0.02, 0.04, 4, 0.002), (False, 0.013, 0.025, 2, 0.002),
        (False, 0.005, 0.01, 3, 0.003), (False, 0.001, 0.002, 4, 0.002), (False, 0.01, 0.02, 2, 0.003)}
    Private mTipo As Integer
    ''' <summary>Tipo di materiale 1..26: imposta i valori del prospetto (0 = nessuno).</summary>
    Public Property Tipo As Integer
        Get
            Return mTipo
        End Get
        Set(value As Integer)
            mTipo = value
            If value < 1 OrElse value > TipiMat.Length Then Exit Property
            With TipiMat(value - 1)
                TipoUM = If(.psi, CByte(2), CByte(1))
                mW50 = .w50 : mW80 = .w80 : Fw = .fw : Ft = .ft
            End With
            UrRif = 0.5 : Wrif = mW50
        End Set
    End Property

    ''' <summary>λ di progetto al variare della temperatura (-10..50 °C), all'UR di progetto.</summary>
    Public Sub DisegnaTLam(chart As Chart)
        Disegna(chart, "T [°C]", "λ [W/mK]", Enumerable.Range(-2, 13).Select(Function(k) (5.0 * k, LambdaProg(5.0 * k, UrProg))))
    End Sub
    ''' <summary>Curva di assorbimento: contenuto d'acqua al variare dell'UR (0..100%).</summary>
    Public Sub DisegnaUrW(chart As Chart)
        Disegna(chart, "UR [%]", UnitaW, Enumerable.Range(0, 21).Select(Function(k) (5.0 * k, W(k / 20))))
    End Sub
    ''' <summary>λ al variare del contenuto d'acqua (UR 0..100%), alla temperatura di progetto.</summary>
    Public Sub DisegnaWLam(chart As Chart)
        Disegna(chart, UnitaW, "λ [W/mK]", Enumerable.Range(0, 21).Select(Function(k) (W(k / 20), LambdaProg(Tprog, k / 20))))
    End Sub
    Private ReadOnly Property UnitaW As String
        Get
            Return If(TipoUM = 1, "W [kg/kg]", "W [m³/m³]")
        End Get
    End Property
    Private Shared Sub Disegna(chart As Chart, titoloX As String, titoloY As String, punti As IEnumerable(Of (x As Double, y As Double)))
        chart.Series.Clear()
        chart.ChartAreas.Clear()
        Dim area As New ChartArea
        area.AxisX.Title = titoloX
        area.AxisY.Title = titoloY
        chart.ChartAreas.Add(area)
        ZenvozoGraf.AddSerie(chart, "Serie", Color.Blue, titoloY, 2, ChartDashStyle.Solid)
        For Each p In punti
            chart.Series(0).Points.AddXY(p.x, p.y)
        Next
    End Sub

    Public Function Clone() As ClsCarDina
        Dim cp As ClsCarDina = MemberwiseClone()
        cp.Wmis = Wmis.Clone : cp.Dws = Dws.Clone : cp.Dww = Dww.Clone : cp.MuMis = MuMis.Clone : cp.Sd = Sd.Clone
        cp.LambdaMis = LambdaMis.Clone
        Return cp
    End Function
End Class
