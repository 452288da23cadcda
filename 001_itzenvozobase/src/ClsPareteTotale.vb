Imports System.Collections.ObjectModel

''' <summary>
''' A wall built from an ordered list of material layers. CalcTot derives the steady-state
''' resistance, U, thickness, heat capacity and ventilated-cavity position; CalcF derives the
''' periodic parameters from those results, so CalcTot must run first.
''' </summary>
Public Class ClsPareteTotale
    Public indTipo, indDB, indSpess As Integer
#Region "costruttore e clone"
    ''' <summary>
    ''' condSup is always created, even when cli is Nothing; ombre is created only when a climate is
    ''' given.
    ''' </summary>
    Sub New(ByRef cli As ClsClima)
        condSup = New ClsCondSup(cli)
        If Not cli Is Nothing Then
            clima = cli
            ombre = New ClsOmbre(clima, 0)
        End If
    End Sub
    Public Function Clone() As ClsPareteTotale
        Dim ris As New ClsPareteTotale(clima)
        With ris
            .tipoDato = Me.tipoDato
            .indTipo = Me.indTipo
            .indDB = Me.indDB
            .indSpess = Me.indSpess
            .IndPte = Me.mIndPte
            .Spess = Me.mSpess
            .descr = Me.descr
            .descrDett = Me.descrDett
            .cat = Me.cat
            .azienda = Me.azienda
            .file = Me.file
            .U = Me.mU
            .ChiInt = Me.mChiInt
            .ChiEst = Me.mChiEst
            ' IndCol is assigned before Alpha because setting IndCol overwrites mAlpha; this order
            ' keeps a custom absorptance.
            .bInt = Me.bInt
            .bChius = Me.bChius
            .IndCol = Me.IndCol
            .Alpha = Me.mAlpha
            .Eps = Me.mEps
            .bIrr = Me.bIrr
            .YieEst = Me.mYieEst
            For ii As Integer = 0 To 8
                .Area(ii) = Me.mArea(ii)
            Next
            ' The copy's ombre exists whenever this one does, because both come from the same
            ' non-null climate.
            If Not Me.ombre Is Nothing Then
                For ii As Integer = 1 To 8
                    For iv As Integer = 0 To 2
                        .ombre.Ang(iv, ii) = Me.ombre.Ang(iv, ii)
                    Next
                Next

            End If
            If Not Me.condSup Is Nothing Then
                .condSup = Me.condSup.Clone()
            End If
            ' Setting BsupE runs CalcRs, which resets Rsi and Rse from the orientation. The next
            ' two lines put back the copied values. No layers exist yet, so no recalculation
            ' happens here.
            .BsupE = Me.condSup.BsupE
            .Rse = Me.mRse
            .mRsi = Me.mRsi

            Dim mC As ClsMateriale
            For Each mC In Me.materiali
                Dim mate As ClsMateriale = mC.Clone()
                .materiali.Add(mate)
            Next
            ' CalcTot and CalcF recompute U, Chi and YieEst from the copied layers, replacing the
            ' values assigned above.
            If .materiali.Count > 0 Then
                .CalcTot()
                .CalcF()
            End If
        End With
        For ii As Integer = 1 To 12
            ris.bGrafMese(ii) = Me.bGrafMese(ii)
        Next
        ris.indBagnato = Me.indBagnato
        ris.tipoBordo = Me.tipoBordo
        ris.TeMax = Me.TeMax
        ris.TeMin = Me.TeMin
        ris.TiMax = Me.TiMax
        ris.TiMin = Me.TiMin
        Return ris
    End Function
    Private clima As ClsClima
#End Region
    Public ombre As ClsOmbre
    Public cat As String = "", file As String = ""
    Public phiSol(12) As Double
    Public phiEx(12) As Double
    Public phiSolRif(12) As Double
#Region "condizioni Superiori"
    Public condSup As ClsCondSup
    Private mBmuffaSup, mBcondSup As Byte
    Public bCond As Boolean 'già verificato esternamente?
    Public bGrafMese(12) As Byte
    Public bSelGrafMese As Byte
    Public indBagnato As Byte
    Public tipoBordo As Byte = 2
    Public TeMax As Double = 65, TeMin As Double = 20, TiMax As Double = 26, TiMin As Double = 26
    Public Sub VerCondSup()
        ' A zero or negative minimum resistance counts as a risk, so the flag is 1.
        If mRes > condSup.ResMin80 And condSup.ResMin80 > 0 Then
            mBmuffaSup = 0
        Else
            mBmuffaSup = 1
        End If
        If mRes > condSup.ResMin100 And condSup.ResMin100 > 0 Then
            mBcondSup = 0
        Else
            mBcondSup = 1
        End If

    End Sub
    Public ReadOnly Property BmuffaSup As Byte
        Get
            Return mBmuffaSup
        End Get
    End Property
    Public ReadOnly Property BcondSup As Byte
        Get
            Return mBcondSup
        End Get
    End Property
#End Region
#Region "dati geometrici"
    Public Function Asol(ByVal Index As Integer) As Double
        'assorbimeto parete Cor rel  2017 per calcolo fattore solare medio pareti opache
        Dim u As Double
        ' Example: 0.6 × 10 m² × 0.5 × 0.04 = 0.12.
        u = Me.mAlpha * Me.mArea(Index) * mU * mRse
        Return u
    End Function
    Public Function AsolRif(ByVal Index As Integer, bAnno As Byte) As Double
        Dim u, urif As Double
        ' Orientation 0 uses column 0 and -1 uses column 2. Both -2 and positive values use column
        ' 1.
        Select Case condSup.Orient
            Case Is = 0
                urif = ZenvozoRif.Urif(bAnno, 0)
            Case Is = -1
                urif = ZenvozoRif.Urif(bAnno, 2)
            Case Else
                urif = ZenvozoRif.Urif(bAnno, 1)
        End Select
        u = Me.mAlpha * Me.mArea(Index) * urif * mRse
        Return u
    End Function
    Public Function AsolClass(ByVal Index As Integer) As Double
        'assorbimeto parete Cor rel  2017 per calcolo fattore solare medio pareti opache
        Dim u, urif As Double
        Select Case condSup.Orient
            Case Is = 0
                urif = ZenvozoRif.Urif(1, 0)
            Case Is = -1
                urif = ZenvozoRif.Urif(1, 2)
            Case Else
                urif = ZenvozoRif.Urif(1, 1)
        End Select
        u = Me.mAlpha * Me.mArea(Index) * urif * mRse
        Return u
    End Function
    Private mAlpha As Double = 0.6
    Public tipoInv, tipoDato, posIso As Byte, spessIso, UanteOp As Double, isolante As String = ""
    Public descr As String = "", descrDett As String = "", azienda As String = ""
    Public bInt, bChius As Byte
    Public bIrr As Byte = 1
    Public Property Alpha As Double
        Set(value As Double)
            mAlpha = value
        End Set
        Get
            Alpha = mAlpha
        End Get
    End Property
    Private mEps As Double = 0.9
    Public Property Eps As Double
        Set(value As Double)
            mEps = value
        End Set
        Get
            Eps = mEps
        End Get
    End Property
    Private mIndCol As Byte
    Public Property IndCol As Byte
        Set(value As Byte)
            mIndCol = value
            ' Values outside 1 to 3 leave mAlpha unchanged.
            Select Case mIndCol
                Case Is = 1
                    mAlpha = 0.3
                Case Is = 2
                    mAlpha = 0.6
                Case Is = 3
                    mAlpha = 0.9
            End Select
        End Set
        Get
            IndCol = mIndCol
        End Get
    End Property
    Private mIndPte As Byte
    Public Property IndPte As Byte
        Set(value As Byte)
            mIndPte = value
            Select Case mIndPte
                Case Is = 1, 3
                    mMaggPte = 5
                Case Is = 2
                    mMaggPte = 15
                Case Is = 4, 5
                    mMaggPte = 10
                Case Is = 6
                    mMaggPte = 20
                Case Is = 7
                    mMaggPte = 30
                Case Else
                    mMaggPte = 0
            End Select
            ' Example: IndPte 2 gives 15, so Fpte = 1.15. Unknown indices give 1.
            mFpte = 1 + mMaggPte / 100
        End Set
        Get
            IndPte = mIndPte
        End Get
    End Property
    Private mFpte As Double = 1
    Public ReadOnly Property Fpte As Double
        Get
            Fpte = mFpte
        End Get
    End Property
    Private mMaggPte As Double
    Public ReadOnly Property MaggPte As Double
        Get
            MaggPte = mMaggPte
        End Get
    End Property
    Private mArea(8) As Double
    Private mAreaTot As Double
    Default Public Property Area(Index As Integer) As Double
        Set(value As Double)
            mArea(Index) = value
            ' The total is rebuilt over all nine slots on every assignment. An index outside 0 to
            ' 8 throws IndexOutOfRangeException.
            mAreaTot = 0
            For ii As Integer = 0 To 8
                mAreaTot = mAreaTot + mArea(ii)
            Next
        End Set
        Get
            Area = mArea(Index)
        End Get
    End Property
    Public ReadOnly Property AreaTot As Double
        Get
            AreaTot = mAreaTot
        End Get
    End Property
#End Region
#Region "calcoli"
    Public Sub CalcTot()
        Dim mC As ClsMateriale
        Dim ii As Integer
        Dim resS, resSest As Double
        ' resS and resSest accumulate the resistance of the layers before the current one,
        ' starting from the Rse-side surface.
        resS = mRse
        resSest = mRseEst
        mRes = mRse + mRsi
        mResEst = mRseEst + mRsiEst
        mSpess = 0
        mMassaSupInt = 0
        mBvent = 0
        mCap = 0
        For jj As Integer = 1 To materiali.Count
            mC = materiali(jj - 1)
            mRes = mRes + mC.Res
            ' Example: c 1000, rho 1800, thickness 0.3 gives 540.
            mCap = mCap + 0.001 * mC.C * mC.Rho * mC.Spess  'capacità termica areica
            If mC.cat = "INA" Or mC.cat = "LZR" Then
                ' The reclassification is written back to the layer. Below 500 it becomes
                ' unventilated, above 1500 strongly ventilated, and it stays weakly ventilated in
                ' between.
                If mC.Vent = 1 Then 'usato per debolmente ventilata
                    If mC.areaVent < 500 Then mC.Vent = 0
                    If mC.areaVent > 1500 Then mC.Vent = 2
                End If
                Select Case mC.Vent
                    Case Is = 0
                        mResEst = mResEst + mC.ResEst
                    Case Is = 1
                        If CalcIntDebVent(resS, resSest, mC) Then mBvent = jj
                        ' When CalcIntDebVent returns True, resDebVent is a complete total, so it
                        ' replaces mRes. Otherwise mC.Res was already added above, so only the
                        ' difference is applied.
                        If mBvent = jj Then
                            mRes = mC.resDebVent
                            mResEst = mC.resDebVent
                        ElseIf mBvent < jj Then
                            mRes = mRes + (mC.resDebVent - mC.Res)
                            mResEst = mResEst + (mC.resDebVentEst - mC.ResEst)
                        End If
                    Case Is = 2
                        ' A strongly ventilated cavity drops Rse and every earlier layer. The
                        ' cavity's own resistance then stands in for the outer surface in what
                        ' follows.
                        mBvent = jj
                        mRes = mRsi + mC.Res
                        mResEst = mRsiEst + mC.ResEst
                        resS = mC.Res
                        resSest = mC.ResEst
                End Select
            Else
                mResEst = mResEst + mC.Res
            End If
            ' The layer that set mBvent is not added to resS again, because resS was already reset
            ' to it.
            If mBvent < jj Then
                resS = resS + mC.Res
                If mC.cat = "INA" Or mC.cat = "LZR" Then
                    resSest = resSest + mC.ResEst
                Else
                    resSest = resSest + mC.Res
                End If
            End If
            mSpess = mSpess + mC.Spess
            If mC.cat <> "INT" And mC.cat <> "VPT" Then
                mMassaSupInt = mMassaSupInt + mC.MassaSup
            End If
        Next
        If mRes = 0 Then
            mU = 0
        Else
            mU = 1 / mRes
        End If
        ' With mU = 0, 1/mU is +Infinity in Double arithmetic, so Up becomes 0 and nothing throws.
        ' Example: U 0.5 and Rse 0.04 give 1/1.96 ≈ 0.51.
        condSup.Up = 1 / (1 / mU - mRse)
        If mResEst = 0 Then
            mUest = 0
        Else
            mUest = 1 / mResEst
        End If
        mSpessFuoriInterc = 0
        ' mBvent is 1-based, so this sum includes the cavity layer itself. It is 0 when there is
        ' no ventilated cavity.
        For ii = 0 To mBvent - 1 'spessore della parete escluse le intercapedini debolmente ventilate a partire dall'interno esterne
            mSpessFuoriInterc = mSpessFuoriInterc + materiali.Item(ii).Spess
        Next
        If condSup.BsupE = 2 Or condSup.BsupE = 3 Then
            AggControterra()
        End If
        mLungh = 1
        ' Example: thickness 0.4 gives Lungh 1.2. Walls up to about 0.33 keep 1.
        If mLungh < 3 * mSpess Then mLungh = 3 * mSpess
        bSalvato = False
    End Sub
    Private Sub AggControterra()
        If condSup.BsupE = 2 Then
            Dim cont As ClsTerra = condSup.controTerra
            ' With BsupE 2, a positive orientation updates wall 0, and any other orientation
            ' updates the ground floor.
            If condSup.Orient > 0 Then
                cont.Muri(0).U = mU
                cont.Muri(0).Spess = mSpess
            Else
                cont.Pavimento.U = mU
            End If
            cont = Nothing
        End If
        If condSup.BsupE = 3 Then
            condSup.controTerra.PavSosp.U = mU
        End If
    End Sub
    Private Function CalcIntDebVent(resS As Double, resSest As Double, ByRef mat As ClsMateriale) As Boolean
        Dim res As Double
        Dim ris As Boolean = False
        Dim rin, ruo As Double
        rin = mat.ResInterc(10, condSup.Orient, 0)
        ruo = mat.ResInterc(10, condSup.Orient, 2)
        ' With w0 = (1500-a)/1000 and w1 = (a-500)/1000, resS plus the result equals w0×(resS+rin)
        ' + w1×ruo, which interpolates between the unventilated and ventilated cases. Example: a
        ' 1000, resS 0.5, rin 0.18, ruo 0.1 gives -0.11. That is negative, so the full total 0.39
        ' is used instead.
        res = resS * ((1500 - mat.areaVent) / 1000 - 1) + rin * (1500 - mat.areaVent) / 1000 + ruo * (mat.areaVent - 500) / 1000
        If res < 0 Then 'più di due intercapedini di seguito deboli ventilate
            res = resS * (1500 - mat.areaVent) / 1000 + rin * (1500 - mat.areaVent) / 1000 + ruo * (mat.areaVent - 500) / 1000
            ris = True
        End If
        mat.resDebVent = res
        Dim ind As Integer = condSup.Orient
        ' Orientations below 1 are remapped for the second table: 0 becomes -1, -1 becomes 0, and
        ' -2 becomes 1.
        If ind < 1 Then ind = -1 - condSup.Orient
        rin = mat.ResInterc(27, ind, 0)
        ruo = mat.ResInterc(27, ind, 2)
        res = resSest * ((1500 - mat.areaVent) / 1000 - 1) + rin * (1500 - mat.areaVent) / 1000 + ruo * (mat.areaVent - 500) / 1000
        ' Only the first pass sets the return value; a negative result here does not.
        If res < 0 Then 'più di due intercapedini di seguito deboli ventilate
            res = resSest * (1500 - mat.areaVent) / 1000 + rin * (1500 - mat.areaVent) / 1000 + ruo * (mat.areaVent - 500) / 1000
        End If
        mat.resDebVentEst = res
        Return ris
    End Function
    Private mRes, mU, mSpess As Double, mSpessFuoriInterc As Double
    Private mLungh As Double = 1
    Public ReadOnly Property SpessFuoriInterc As Double
        Get
            Return mSpessFuoriInterc
        End Get
    End Property
    Private mBvent As Byte = 0
    Public ReadOnly Property Bvent As Byte
        Get
            Return mBvent
        End Get
    End Property
    Private mCap As Double
    Public ReadOnly Property Cap As Double
        Get
            Cap = mCap
        End Get
    End Property
    Private mYie As Double
    Public Property Yie As Double
        Set(value As Double)
            mYie = value
        End Set
        Get
            Yie = mYie
        End Get
    End Property
    Private mf As Double
    Public ReadOnly Property F As Double
        Get
            Return mf
        End Get
    End Property
    Private mPhi As Double
    Public ReadOnly Property Phi As Double
        Get
            Return mPhi
        End Get
    End Property
    Private mYee As Double
    Public ReadOnly Property Yee As Double
        Get
            Yee = mYee
        End Get
    End Property
    Private mYii As Double
    Public ReadOnly Property Yii As Double
        Get
            Yii = mYii
        End Get
    End Property
    Private mYieEst As Double
    Public Property YieEst As Double
        Set(value As Double)
            mYieEst = value
        End Set
        Get
            YieEst = mYieEst
        End Get
    End Property
    Private mYiiEst As Double
    Public ReadOnly Property YiiEst As Double
        Get
            YiiEst = mYiiEst
        End Get
    End Property
    Private mYeeEst As Double
    Public ReadOnly Property YeeEst As Double
        Get
            YeeEst = mYeeEst
        End Get
    End Property
    Public Property Orient As Integer
        Set(value As Integer)
            ' Ground data is cleared before the orientation changes. CalcRs then runs CalcTot,
            ' which writes U back into the element matching the new orientation.
            If (condSup.BsupE = 2 Or condSup.BsupE = 3) And condSup.Orient <> value Then
                Dim cont As ClsTerra = condSup.controTerra
                cont.Muri(0).Spess = 0
                cont.Muri(0).U = 0
                cont.PavSosp.U = 0
                cont.PavSosp.U = 0
            End If
            condSup.Orient = value
            CalcRs()
        End Set
        Get
            Orient = condSup.Orient
        End Get
    End Property
    Private mRsiEst As Double = 0.125, mRseEst As Double = 0.074
    Public ReadOnly Property RsiEst As Double
        Get
            Return mRsiEst
        End Get
    End Property
    Public ReadOnly Property RseEst As Double
        Get
            Return mRseEst
        End Get
    End Property
    Private mRsi As Double = 0.13
    Public Property Rsi As Double
        Set(value As Double)
            mRsi = value
        End Set
        Get
            Return mRsi
        End Get
    End Property
    Private mResEst As Double
    Private mRse As Double = 0.04, mUest As Double
    Public Property Rse As Double
        Set(value As Double)
            mRse = value
            condSup.Up = 1 / (1 / mU - mRse)
        End Set
        Get
            Rse = mRse
        End Get
    End Property
    Public Property Spess As Double
        Set(value As Double)
            mSpess = value
        End Set
        Get
            Spess = mSpess
        End Get
    End Property
    Public ReadOnly Property Lungh As Double
        Get
            Lungh = mLungh
        End Get
    End Property
    Public Property U As Double
        Set(value As Double)
            mU = value
            condSup.Up = 1 / (1 / mU - mRse)
        End Set
        Get
            U = mU
        End Get
    End Property
    Public ReadOnly Property Uest As Double
        Get
            Uest = mUest
        End Get
    End Property
    Public Property BsupI As Byte
        Set(value As Byte)
            condSup.BsupI = value
        End Set
        Get
            BsupI = condSup.BsupI
        End Get
    End Property
    Public Property BsupE As Byte
        Set(value As Byte)
            condSup.BsupE = value
            CalcRs()
        End Set
        Get
            BsupE = condSup.BsupE
        End Get
    End Property
    Private Sub CalcRs()
        Select Case condSup.Orient
            Case Is = 0
                mRsi = 0.1
                mRsiEst = 0.161
            Case Is = -1
                mRsi = 0.17
                mRsiEst = 0.095
            Case Is = -2
                mRsi = 0.1
                mRsiEst = 0.161
                mRse = 0.17
                mRseEst = 0.095
            Case Else
                mRsi = 0.13
                mRsiEst = 0.125
        End Select
        ' Orientation -2 fixes both surface pairs itself. For other orientations, BsupE 0, 1 and 3
        ' copy the inner values to the outer side, 2 and 4 use the outdoor values, and any other
        ' BsupE leaves Rse unchanged. Values set through Rsi or Rse are lost whenever Orient or
        ' BsupE changes.
        If condSup.Orient > -2 Then
            Select Case condSup.BsupE
                Case Is = 0, 1, 3
                    mRse = mRsi
                    mRseEst = mRsiEst
                Case Is = 2, 4
                    mRse = 0.04
                    mRseEst = 0.074
            End Select
        End If
        If materiali.Count > 0 Then
            CalcTot()
        End If
    End Sub
    Public Function NrPareti() As Integer
        NrPareti = materiali.Count
    End Function
#End Region
    Public bSalvato As Boolean = True
#Region "materiali"
    Public materiali As New Collection(Of ClsMateriale)
    Private mMassaSupInt As Double
    Public ReadOnly Property MassaSupInt As Double
        Get
            Return mMassaSupInt
        End Get
    End Property
    Private mChiInt, mChiEst As Double
    Private mfEst, mPhiEst As Double
    Public Sub CalcF()
        Dim ii As Integer
        Dim matr As New ClsMatrCompl
        Dim matr1 As New ClsMatrCompl
        Dim comp As New ClsCompl(0, 0)
        Dim mC As ClsMateriale
        ' With no conductance, every periodic result is zeroed, and the exterior-variant fields
        ' are zeroed as well.
        If mU = 0 Then
            mYie = 0
            mYieEst = 0
            mYii = 0
            mYiiEst = 0
            mYee = 0
            mYeeEst = 0
            mf = 0
            mfEst = 0
            mPhi = 0
            mPhiEst = 0
            mChiEst = 0
            mChiEstEst = 0
            mChiInt = 0
            mChiIntEst = 0
            Exit Sub
        End If
        ' The chain is Rse-surface × layer 0 × … × last layer × Rsi-surface, built by multiplying
        ' on the left from the last layer backwards. Reversing the order changes the result.
        matr1.Z11.Re = 1
        matr1.Z11.Im = 0
        matr1.Z12.Re = -mRsi
        matr1.Z12.Im = 0
        matr1.Z21.Re = 0
        matr1.Z21.Im = 0
        matr1.Z22.Re = 1
        matr1.Z22.Im = 0
        ii = Me.materiali.Count
        Do While ii >= 1
            mC = Me.materiali(ii - 1)
            matr = mC.Matr.Clone
            matr1 = ZenvozoUtil.ProdMat(matr, matr1)
            ii = ii - 1
        Loop
        matr.Z11.Re = 1
        matr.Z11.Im = 0
        matr.Z12.Re = -mRse
        matr.Z12.Im = 0
        matr.Z21.Re = 0
        matr.Z21.Im = 0
        matr.Z22.Re = 1
        matr.Z22.Im = 0
        matr1 = ZenvozoUtil.ProdMat(matr, matr1)
        If matr1.Z12.Modulo = 0 Then
            mYii = 0
            mYee = 0
            mChiInt = 0
            mChiEst = 0
            mYie = 0
            mf = 0
            mPhi = 0
        Else
            mYii = matr1.Z11.Modulo / matr1.Z12.Modulo
            mYee = matr1.Z22.Modulo / matr1.Z12.Modulo
            comp.Re = matr1.Z11.Re - 1
            comp.Im = matr1.Z11.Im
            ' 8 × Atan(1) is 2π.
            mChiInt = 86.4 * comp.Modulo / matr1.Z12.Modulo / (8 * System.Math.Atan(1))
            comp.Re = matr1.Z22.Re - 1
            comp.Im = matr1.Z22.Im
            mChiEst = 86.4 * comp.Modulo / matr1.Z12.Modulo / (8 * System.Math.Atan(1))
            mYie = 1 / matr1.Z12.Modulo
            ' Example: |Z12| 10 and U 0.5 give f = 0.2.
            mf = 1 / (matr1.Z12.Modulo * mU)
            ' Atan(1) is π/4, so this turns the phase angle into hours on a 24-hour cycle. The
            ' next two lines move the value into the right quadrant. Example: an angle of -π/4
            ' gives -3, and with Re > 0 that becomes 9.
            mPhi = 3 * System.Math.Atan(matr1.Z12.Im / matr1.Z12.Re) / System.Math.Atan(1)
            If matr1.Z12.Re > 0 Then mPhi = 12 + mPhi
            If matr1.Z12.Re < 0 And matr1.Z12.Im > 0 Then mPhi = 24 + mPhi
        End If
        matr1.Z11.Re = 1
        matr1.Z11.Im = 0
        matr1.Z12.Re = -mRsiEst
        matr1.Z12.Im = 0
        matr1.Z21.Re = 0
        matr1.Z21.Im = 0
        matr1.Z22.Re = 1
        matr1.Z22.Im = 0
        ii = Me.materiali.Count
        Do While ii >= 1
            mC = Me.materiali(ii - 1)
            ' The exterior variant uses MatrEst only for INA and LZR layers, matching the ResEst
            ' choice in CalcTot.
            If mC.cat = "INA" Or mC.cat = "LZR" Then
                matr = mC.MatrEst.Clone
            Else
                matr = mC.Matr.Clone
            End If

            matr1 = ZenvozoUtil.ProdMat(matr, matr1)
            ii = ii - 1
        Loop
        matr.Z11.Re = 1
        matr.Z11.Im = 0
        matr.Z12.Re = -mRseEst
        matr.Z12.Im = 0
        matr.Z21.Re = 0
        matr.Z21.Im = 0
        matr.Z22.Re = 1
        matr.Z22.Im = 0
        matr1 = ZenvozoUtil.ProdMat(matr, matr1)
        If matr1.Z12.Modulo = 0 Then
            mYiiEst = 0
            mYeeEst = 0
            mChiIntEst = 0
            mChiEstEst = 0
            mYieEst = 0
            mfEst = 0
            mPhiEst = 0
            Exit Sub
        End If

        mYiiEst = matr1.Z11.Modulo / matr1.Z12.Modulo
        mYeeEst = matr1.Z22.Modulo / matr1.Z12.Modulo
        comp.Re = matr1.Z11.Re - 1
        comp.Im = matr1.Z11.Im
        mChiIntEst = 86.4 * comp.Modulo / matr1.Z12.Modulo / (8 * System.Math.Atan(1))
        comp.Re = matr1.Z22.Re - 1
        comp.Im = matr1.Z22.Im
        mChiEstEst = 86.4 * comp.Modulo / matr1.Z12.Modulo / (8 * System.Math.Atan(1))
        mYieEst = 1 / matr1.Z12.Modulo
        ' This divides by mU, the same as f.
        mfEst = 1 / (matr1.Z12.Modulo * mU)
        mPhiEst = 3 * System.Math.Atan(matr1.Z12.Im / matr1.Z12.Re) / System.Math.Atan(1)
        If matr1.Z12.Re > 0 Then mPhiEst = 12 + mPhiEst
        If matr1.Z12.Re < 0 And matr1.Z12.Im > 0 Then mPhiEst = 24 + mPhiEst
    End Sub
    Public ReadOnly Property PhiEst As Double
        Get
            PhiEst = mPhiEst
        End Get
    End Property
    Public ReadOnly Property Fest As Double
        Get
            Fest = mfEst
        End Get
    End Property
    Public Property ChiInt As Double
        Set(value As Double)
            mChiInt = value
        End Set
        Get
            ChiInt = mChiInt
        End Get
    End Property
    Public Property ChiEst As Double
        Set(value As Double)
            mChiEst = value
        End Set
        Get
            ChiEst = mChiEst
        End Get
    End Property
    Private mChiIntEst As Double, mChiEstEst As Double
    Public ReadOnly Property ChiIntEst As Double
        Get
            ChiIntEst = mChiIntEst
        End Get
    End Property
    Public ReadOnly Property ChiEstEst As Double
        Get
            ChiEstEst = mChiEstEst
        End Get
    End Property
#End Region
End Class
