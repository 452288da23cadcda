' Holds the external-condition settings of one parameter set, identified by IDpar: byte flags
' choosing the climate source and which coefficients are calculated, wind speed, sky temperature,
' and 1-based arrays of measured per-step values. Apri loads a header row from condEsterne and the
' ordered rows of condEstMis through either an OleDb or a SQLite connection, then calls
' CalcNrStep; Salva writes the same data back as new rows. NrStep is derived state, recomputed
' from BclimaUte, BclimaAnno and NrStepUte by CalcNrStep and by several setters, so the order in
' which those are set decides the final step count.
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsCondEsterne
    Private mBclimaUte As Byte = 0, mBclimaAnno As Byte = 0, mBcalcAlpha As Byte = 0, mBcalcEps As Byte = 0, mBcalcRse As Byte = 0
    Private mBVventOra As Byte = 0
    Private mBTskyMis As Byte = 0
    Private mBPhiSky As Boolean
    ''' <summary>
    ''' mNrStep is the step count in use, derived from the flags; mNrStepUte is the number of
    ''' measured user rows and sizes the three arrays below.
    ''' </summary>
    Private mNrStep As Integer = 24, mNrStepUte As Integer
    ''' <summary>
    ''' After ReDim to mNrStepUte these arrays hold indices 0..mNrStepUte; element 0 is never
    ''' filled, and data lives at 1..mNrStepUte.
    ''' </summary>
    Private mTaeMis() As Double, mImis() As Double, mTseMis() As Double
    ''' <summary>
    ''' Public field with a default of 11 that Clone copies but neither Apri nor Salva reads or
    ''' writes.
    ''' </summary>
    Public DeltaTsky As Double = 11
    Private mTsky As Double
    Private mVvent As Double = 4
    ''' <summary>
    ''' Copies through the public setters, so order matters: BclimaUte is set while the copy's
    ''' NrStepUte is still 0, then NrStepUte resizes the arrays and recomputes NrStep, and BPhiSky
    ''' is assigned after BcalcAlpha so the source value overrides the True that BcalcAlpha = 1
    ''' forces.
    ''' </summary>
    Public Function Clone() As ClsCondEsterne
        Clone = New ClsCondEsterne
        With Clone
            .BclimaUte = mBclimaUte
            .BclimaAnno = mBclimaAnno
            .BcalcAlpha = mBcalcAlpha
            .BcalcEps = mBcalcEps
            .BcalcRse = mBcalcRse
            .Vvent = mVvent
            .BTskyMis = mBTskyMis
            .Tsky = mTsky
            .BPhiSky = mBPhiSky
            .BVventOra = mBVventOra
            .DeltaTsky = Me.DeltaTsky
            .NrStepUte = mNrStepUte
            ' The arrays were already sized by the NrStepUte setter above, so indices
            ' 1..mNrStepUte are in range on the copy.
            For i As Integer = 1 To mNrStepUte
                .TaeMis(i) = mTaeMis(i)
                .TseMis(i) = mTseMis(i)
                .Imis(i) = mImis(i)
            Next
        End With
    End Function
    ''' <summary>
    ''' Columns read inside Try blocks are optional: if absent or not convertible, the field keeps
    ''' its current value. If either reader cannot be opened the sub exits early, and CalcNrStep is
    ''' then not called.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, IDpar As Integer)
        Dim Rs As OleDbDataReader
        ' Comando per condizioni esterne
        Dim strSQL As String = String.Format("SELECT * FROM condEsterne WHERE IDpar={0}", IDpar)
        Dim dbCom As OleDbCommand = New OleDbCommand(strSQL, cnn)
        Try
            Rs = dbCom.ExecuteReader
        Catch
            Exit Sub
        End Try
        ' Leggo record
        If Rs.HasRows Then
            Rs.Read()
            mBclimaUte = Rs.Item("BclimaUte")
            Try
                mBclimaAnno = Rs.Item("BclimaAnno")
            Catch ex As Exception

            End Try

            mBcalcAlpha = Rs.Item("BcalcAlpha")
            mBcalcEps = Rs.Item("BcalcEps")
            mBcalcRse = Rs.Item("BcalcRse")
            ' These three share one Try, so a failure on Vv also leaves BTskyMis and Tsky unread.
            Try
                mVvent = Rs.Item("Vv")
                mBTskyMis = Rs.Item("BTskyMis")
                mTsky = Rs.Item("Tsky")
            Catch
            End Try
            Try
                mBPhiSky = Convert.ToBoolean(Rs.Item("BPhiSky"))
            Catch
            End Try
        End If
        Rs.Close()
        ' Leggo nr step se clima utente per allocare array
        Try
            dbCom.CommandText = String.Format("SELECT COUNT(nr) FROM condEstMis WHERE IDpar={0}", IDpar)
            ' ExecuteScalar returns the row count for IDpar; if the query fails, mNrStepUte keeps
            ' its previous value.
            mNrStepUte = CInt(dbCom.ExecuteScalar)
        Catch
        End Try
        dbCom.CommandText = String.Format("SELECT * FROM condEstMis WHERE IDpar={0} ORDER BY nr", IDpar)
        Try
            Rs = dbCom.ExecuteReader
        Catch
            Exit Sub
        End Try
        ' Se clima utente dimensionto array se no array di un passo
        If mNrStepUte > 0 Then
            ' ReDim to n gives indices 0..n, so 3 measured rows give 4-slot arrays filled at 1..3;
            ' Preserve keeps any values already present.
            ReDim Preserve mTaeMis(mNrStepUte)
            ReDim Preserve mImis(mNrStepUte)
            ReDim Preserve mTseMis(mNrStepUte)
        End If
        ' Rows come ordered by nr, so the i-th row lands at index i even if the nr values have
        ' gaps.
        Dim i As Integer = 0
        Do While Rs.Read()
            i = i + 1
            mTaeMis(i) = Rs.Item("TaeMis")
            mImis(i) = Rs.Item("Imis")
            mTseMis(i) = Rs.Item("TseMis")
        Loop
        Rs.Close()
        ' Numero step
        CalcNrStep()
    End Sub
    ''' <summary>
    ''' Same sequence as the OleDb overload, but the measured values are converted explicitly with
    ''' CDbl.
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection, IDpar As Integer)
        Dim Rs As SQLiteDataReader
        ' Comando per condizioni esterne
        Dim strSQL As String = String.Format("SELECT * FROM condEsterne WHERE IDpar={0}", IDpar)
        Dim dbCom As SQLiteCommand = New SQLiteCommand(strSQL, cnn)
        Try
            Rs = dbCom.ExecuteReader
        Catch
            Exit Sub
        End Try
        ' Leggo record
        If Rs.HasRows Then
            Rs.Read()
            mBclimaUte = Rs("BclimaUte")
            Try
                mBclimaAnno = Rs("BclimaAnno")
            Catch
            End Try

            mBcalcAlpha = Rs("BcalcAlpha")
            mBcalcEps = Rs("BcalcEps")
            mBcalcRse = Rs("BcalcRse")
            Try
                mVvent = Rs("Vv")
                mBTskyMis = Rs("BTskyMis")
                mTsky = Rs("Tsky")
            Catch
            End Try
            Try
                mBPhiSky = Convert.ToBoolean(Rs("BPhiSky"))
            Catch
            End Try
        End If
        Rs.Close()
        ' Leggo nr step se clima utente per allocare array
        Try
            dbCom.CommandText = String.Format("SELECT COUNT(nr) FROM condEstMis WHERE IDpar={0}", IDpar)
            mNrStepUte = CInt(dbCom.ExecuteScalar)
        Catch
        End Try
        dbCom.CommandText = String.Format("SELECT * FROM condEstMis WHERE IDpar={0} ORDER BY nr", IDpar)
        Try
            Rs = dbCom.ExecuteReader
        Catch
            Exit Sub
        End Try
        ' Se clima utente dimensionto array se no array di un passo
        If mNrStepUte > 0 Then
            ReDim Preserve mTaeMis(mNrStepUte)
            ReDim Preserve mImis(mNrStepUte)
            ReDim Preserve mTseMis(mNrStepUte)
        End If
        Dim i As Integer = 0
        Do While Rs.Read()
            i = i + 1
            mTaeMis(i) = CDbl(Rs("TaeMis"))
            mImis(i) = CDbl(Rs("Imis"))
            mTseMis(i) = CDbl(Rs("TseMis"))
        Loop
        Rs.Close()
        ' Numero step
        CalcNrStep()
    End Sub
    ''' <summary>
    ''' Only inserts: one condEsterne row, then one condEstMis row per measured step numbered nr =
    ''' 1..NrStepUte, which matches the ORDER BY nr reading in Apri.
    ''' </summary>
    Public Sub Salva(cnn As IDbConnection, IDpar As Integer)
        ' Attenzione Bclimaanno = 0 correzione temperatura form valori mensili
        Dim dbCom As IDbCommand = cnn.CreateCommand
        ' Declaring it as Object makes AddWithValue resolve at run time on the concrete parameter
        ' collection, since IDbCommand.Parameters does not declare that method.
        Dim dbPars As Object 'OleDb or SQLite parameters, both with AddWithValue
        dbCom.CommandText = "INSERT INTO condEsterne (IDpar, BclimaUte, BcalcAlpha, " &
            " BcalcEps, BcalcRse, BclimaAnno, Vv, BTskyMis, Tsky, BPhiSky) " &
            "VALUES (@IDpar, @BclimaUte, @BcalcAlpha, @BcalcEps, @BcalcRse, " &
            "@BclimaAnno, @Vv, @BTskyMis, @Tsky, @BPhiSky)"
        dbPars = dbCom.Parameters
        dbPars.AddWithValue("@IDpar", IDpar)
        dbPars.AddWithValue("@BclimaUte", mBclimaUte)
        dbPars.AddWithValue("@BcalcAlpha", mBcalcAlpha)
        dbPars.AddWithValue("@BcalcEps", mBcalcEps)
        dbPars.AddWithValue("@BcalcRse", mBcalcRse)
        dbPars.AddWithValue("@BclimaAnno", mBclimaAnno)
        dbPars.AddWithValue("@Vv", mVvent)
        dbPars.AddWithValue("@BTskyMis", mBTskyMis)
        dbPars.AddWithValue("@Tsky", mTsky)
        dbPars.AddWithValue("@BPhiSky", mBPhiSky)
        dbCom.ExecuteNonQuery()
        ' Ciclo array taeMis per salvataggio
        For i = 1 To mNrStepUte
            dbCom.CommandText = "INSERT INTO condEstMis (IDpar, nr, TaeMis, Imis, TseMis) " &
                "VALUES (@IDpar, @nr, @TaeMis, @Imis, @TseMis)"
            dbPars = dbCom.Parameters
            ' Clearing drops the ten header parameters and the previous step's values, so each row
            ' insert runs with exactly five parameters.
            dbPars.Clear()
            dbPars.AddWithValue("@IDpar", IDpar)
            dbPars.AddWithValue("@nr", i)
            dbPars.AddWithValue("@TaeMis", mTaeMis(i))
            dbPars.AddWithValue("@Imis", mImis(i))
            dbPars.AddWithValue("@TseMis", mTseMis(i))
            ' Salvo
            dbCom.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Derived value, set only by CalcNrStep and by the BclimaUte and BclimaAnno setters.
    ''' </summary>
    Public ReadOnly Property NrStep As Integer
        Get
            Return mNrStep
        End Get
    End Property
    Public Property NrStepUte As Integer
        Get
            Return mNrStepUte
        End Get
        Set(value As Integer)
            mNrStepUte = value
            ' Growing pads with zeros and shrinking drops the tail; CalcNrStep then refreshes
            ' NrStep, which follows the new count only when BclimaUte = 1.
            ReDim Preserve mTaeMis(mNrStepUte)
            ReDim Preserve mImis(mNrStepUte)
            ReDim Preserve mTseMis(mNrStepUte)
            CalcNrStep()
        End Set
    End Property
    ''' <summary>
    ''' Priority is user climate first, then annual climate with 8760 hourly steps (365 × 24),
    ''' otherwise 24 steps. For example, BclimaUte = 0 and BclimaAnno = 1 give 8760, and BclimaUte =
    ''' 1 with 48 rows gives 48 whatever BclimaAnno is.
    ''' </summary>
    Private Sub CalcNrStep()
        If mBclimaUte = 1 Then
            mNrStep = mNrStepUte
        ElseIf mBclimaAnno = 1 Then
            mNrStep = 8760
        Else
            mNrStep = 24
        End If
    End Sub
    ''' <summary>
    ''' Default property, so obj(i) reads or writes TaeMis(i); valid indices are 0..NrStepUte, with
    ''' data at 1..NrStepUte.
    ''' </summary>
    Default Public Property TaeMis(ByVal Index As Integer) As Double
        Get
            Return mTaeMis(Index)
        End Get
        Set(ByVal value As Double)
            mTaeMis(Index) = value
        End Set
    End Property
    Public Property Imis(ByVal Index As Integer) As Double
        Get
            Return mImis(Index)
        End Get
        Set(ByVal value As Double)
            mImis(Index) = value
        End Set
    End Property
    Public Property TseMis(ByVal Index As Integer) As Double
        Get
            Return mTseMis(Index)
        End Get
        Set(ByVal value As Double)
            mTseMis(Index) = value
        End Set
    End Property
    Public Property BclimaUte As Byte
        Get
            Return mBclimaUte
        End Get
        Set(ByVal value As Byte)
            mBclimaUte = value
            ' Enabling user climate writes mBcalcAlpha directly, so BPhiSky is not forced True;
            ' the step-count branches give the same result as CalcNrStep.
            If mBclimaUte = 1 Then
                mBcalcAlpha = 0
                mNrStep = mNrStepUte
            Else
                If mBclimaAnno = 1 Then
                    mNrStep = 8760
                Else
                    mNrStep = 24
                End If
            End If
        End Set
    End Property
    Public Property BclimaAnno As Byte
        Get
            Return mBclimaAnno
        End Get
        Set(ByVal value As Byte)
            mBclimaAnno = value
            ' Ignores BclimaUte, so setting this after BclimaUte = 1 replaces the user step count
            ' with 8760 or 24 until CalcNrStep runs again.
            If mBclimaAnno = 1 Then
                mNrStep = 8760
            Else
                mNrStep = 24
            End If
        End Set
    End Property
    Public Property BcalcAlpha As Byte
        Get
            Return mBcalcAlpha
        End Get
        Set(ByVal value As Byte)
            mBcalcAlpha = value
            ' Turning alpha calculation on forces BPhiSky True; turning it off leaves BPhiSky
            ' unchanged.
            If mBcalcAlpha = 1 Then mBPhiSky = True
        End Set
    End Property
    Public Property BcalcEps As Byte
        Get
            Return mBcalcEps
        End Get
        Set(ByVal value As Byte)
            mBcalcEps = value
        End Set
    End Property
    Public Property BTskyMis As Byte
        Get
            Return mBTskyMis
        End Get
        Set(ByVal value As Byte)
            mBTskyMis = value
        End Set
    End Property
    Public Property BPhiSky As Boolean
        Get
            Return mBPhiSky
        End Get
        Set(ByVal value As Boolean)
            mBPhiSky = value
        End Set
    End Property
    Public Property Vvent As Double
        Get
            Return mVvent
        End Get
        Set(ByVal value As Double)
            mVvent = value
        End Set
    End Property
    Public Property Tsky As Double
        Get
            Return mTsky
        End Get
        Set(ByVal value As Double)
            mTsky = value
        End Set
    End Property
    Public Property BcalcRse As Byte
        Get
            Return mBcalcRse
        End Get
        Set(ByVal value As Byte)
            mBcalcRse = value
        End Set
    End Property
    ''' <summary>
    ''' Copied by Clone but not loaded or saved by Apri or Salva.
    ''' </summary>
    Public Property BVventOra As Byte
        Get
            Return mBVventOra
        End Get
        Set(ByVal value As Byte)
            mBVventOra = value
        End Set
    End Property
End Class
