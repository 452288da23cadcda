' Simulates one-dimensional heat flow and vapour-pressure flow through the layers of a wall over a
' series of time steps, and collects surface fluxes, energy totals, condensate and min/max values.
' ImpostaX meshes the layers into nodes; the Imposta* routines fill the boundary series and
' assemble tridiagonal capacity and conductance matrices; CalcCondIni* solve the steady profile at
' start row mNini. Calcola then advances with implicit steps. PassoT and PassoP are repeated in
' turn at each step until both profiles settle, and each solve goes through the Cholesky routine
' Ris. All of this runs on the shared m* arrays, so Calcola's call order matters.
Imports it.zenvozo.base

Public Class ClsElFinD1
    ''' <summary>
    ''' Heat matrices for nodes 0..mNx. mKt holds conductance plus the surface coefficients on its
    ''' first and last diagonal entries. mMt holds capacity, with thirds on the diagonal and sixths
    ''' beside it. mMatT = mMt + mDeltaT·mKt is the implicit-step matrix. In mBt, row 1 holds the
    ''' current boundary terms at nodes 0 and mNx, and row 0 receives the previous row 1 at each
    ''' step.
    ''' </summary>
    Dim mKt(,), mMt(,), mBt(,), mMatT(,) As Double
    ''' <summary>
    ''' Vapour-pressure counterparts of the heat matrices, built the same way. mKp uses
    ''' deltaAria/(Mu·dx) per element plus mhpe and mhpi at the ends. In PassoP, mMp is scaled by
    ''' mDWphi/PressSat.
    ''' </summary>
    Dim mKp(,), mMp(,), mBp(,), mMatP(,) As Double

    ''' <summary>
    ''' Outer and inner air temperature per time row. Most filling loops run to index mNt inclusive.
    ''' </summary>
    Dim mTe(), mTi() As Double
    ''' <summary>
    ''' Temperature per time row and node. Node 0 is the outer surface and node mNx the inner one.
    ''' Element k spans nodes k−1 and k.
    ''' </summary>
    Dim mT(,) As Double
    Dim mTime() As Double
    ''' <summary>
    ''' Thickness of element k for k = 1..mNx. Index 0 is never written. mLambda, mRho, mC and mMu
    ''' use the same element indexing.
    ''' </summary>
    Dim mDeltaX() As Double
    ''' <summary>
    ''' Step length in seconds. TipoClima 2 replaces it with mDeltaTute when that is non-zero.
    ''' </summary>
    Dim mDeltaT As Double = 3600.0#
    Dim mDeltaTute As Double = 3600.0#
    ''' <summary>
    ''' Target node count on entry to ImpostaX. That routine overwrites it with the sum of the
    ''' per-layer counts, so the next run starts from the rounded total.
    ''' </summary>
    Dim mNx As Integer = 40
    ''' <summary>
    ''' Index of the last time row. The constructor resets it from TipoClima, and so do Nanni and
    ''' ImpostaTe.
    ''' </summary>
    Dim mNt As Integer = 24
    Dim mLambda() As Double
    Dim mRho() As Double
    Dim mC() As Double
    ''' <summary>
    ''' Non-zero when any layer has category "PCM". It holds the ID of the last such layer and is
    ''' only tested for &gt; 0.
    ''' </summary>
    Dim IDpcm As Integer
    ''' <summary>
    ''' For each element, the 1-based index in mParete.materiali of its PCM layer, or 0 when the
    ''' element is not PCM.
    ''' </summary>
    Dim pcm() As Integer
    Dim mhi(), mhe() As Double
    Dim mRseM, mRsiM As Double ' valor medio Rse e Rsi
    Dim mEpsI As Double = 0.9
    ''' <summary>
    ''' mFlusso(row, column) holds the outer-surface flux in column 0, the flux through element k in
    ''' column k, and the inner-surface flux in column mNx+1. With the signs used in CalcFlusso,
    ''' positive means heat moving from the outer side toward the inner side.
    ''' </summary>
    Dim mFlusso(,), mQi, mQe, mQiIn, mQiOut, mQeIn, mQeOut As Double
    Dim mTmax, mTmin As Double
    Dim mPhiMax, mPhiMin As Double
    Dim mNiter As Integer
    ''' <summary>
    ''' Time row where the simulation starts. It is 0 for TipoClima 0 and 2, and DataToOra(mDataIni)
    ''' − 24 for hourly years.
    ''' </summary>
    Dim mNini As Integer
    Dim mDataIni As Date = New Date(2015, 10, 1)
    Dim mNanni As Integer = 1
    Dim mParete As ClsParetePan
    Dim mTsetH As Double = 20.0#, mTsetC As Double = 26.0#
    ''' <summary>
    ''' When 1, absorbed radiation Alpha·mRad is added to the outer boundary term and the
    ''' outer-surface flux.
    ''' </summary>
    Dim mBrad As Byte = 1
    ''' <summary>
    ''' mUc(row, column) is each flux column divided by −(Ti − Te). mUm holds the per-column mean of
    ''' its positive values, as computed by CalcEnergia.
    ''' </summary>
    Dim mRad(), mPhiSky(), mUc(,), mUm() As Double
    Dim mUmax, mUmin As Double
    ''' <summary>
    ''' Vapour-pressure profile per time row and node. Every stored value is capped at PressSat of
    ''' the node temperature.
    ''' </summary>
    Dim mP(,) As Double
    Dim mPe(), mPi() As Double
    ''' <summary>
    ''' Per-node values taken from CarDina at the current PassoP call. Only indices 1..mNx are
    ''' written there.
    ''' </summary>
    Dim mMu(), mDWphi() As Double
    ''' <summary>
    ''' mW(row, node) is CarDina.W of the capped ratio P/PressSat, multiplied by Rho when TipoUM is
    ''' 1 and by 1000 otherwise. mWmax tracks the largest value seen.
    ''' </summary>
    Dim mW(,), mDw() As Double
    Dim mWmax As Double
    Dim mhpe() As Double
    Dim mhpi As Double
    Dim mPmax, mPmin As Double
    Dim mPsatMax As Double
    ''' <summary>
    ''' mG is the vapour-flux imbalance at nodes that sit exactly at PressSat. mMa accumulates
    ''' mG·mDeltaT·1000 step by step and never drops below 0.
    ''' </summary>
    Dim mG(,) As Double
    Dim mMa(,) As Double
    Dim mMaMax As Double
    ''' <summary>
    ''' Per-row element conductivities, allocated only when BlambdaVar is 1. Column 0 copies column
    ''' 1.
    ''' </summary>
    Dim mLambdaProg(,) As Double
    Dim mLambdaProgMax As Double
    ''' <summary>
    ''' Option switches, each active at value 1. BcapacW adds water heat capacity, BcalLat adds the
    ''' latent term to the heat step, Bcapill adds capillary conductance to the vapour step, and
    ''' BlambdaVar makes conductivity depend on T and humidity. Bannulla, set from outside while
    ''' DoEvents runs, stops Calcola at the next step.
    ''' </summary>
    Public BcapacW As Byte
    Public BcalLat As Byte
    Public Bcapill As Byte
    Public BlambdaVar As Byte
    Public Bannulla As Boolean = False
    ''' <summary>
    ''' Search state shared by every ScriviMatPcm call and every PCM element. indTcp is the last
    ''' bracketing table segment and Tcp1 the last temperature looked up, so each search starts from
    ''' where the previous one ended.
    ''' </summary>
    Dim Tcp1 As Double
    Dim indTcp As Integer

    ''' <summary>
    ''' Sets the step count and start row from TipoClima. Type 0 gives 24 steps from row 0. Type 1
    ''' gives 8760 rows per year starting 24 hours before mDataIni. Type 2 gives the user-defined
    ''' step count, and its step length too when mDeltaTute is non-zero.
    ''' </summary>
    Public Sub New(ByRef par As ClsParetePan)
        mParete = par
        Select Case TipoClima
            Case 0
                mNt = 24
                mNini = 0
            Case 1
                mNt = (8760 * mNanni)
                mNini = DataToOra(mDataIni) - 24
            Case 2
                mNt = mParete.CondEsterne.NrStepUte
                If mDeltaTute <> 0.0# Then mDeltaT = mDeltaTute
                mNini = 0
        End Select

    End Sub
    ''' <summary>
    ''' Builds the vapour boundary series and matrices and solves the starting profile into row
    ''' mNini of mP. It reads mT(mNini), mMu, mDeltaX, mTe and mTi, so those must already be filled.
    ''' </summary>
    Public Sub CalcolaP()
        Dim P0(), P2() As Double
        ImpostaPe()
        ImpostaPi()
        ImpostaMatrP()
        ReDim mP(mNt, mNx)
        CalcCondIniP()
        For i = 1 To mNt - 0
        Next
    End Sub
    ''' <summary>
    ''' Advances vapour pressure from row Index0 to row Index, using temperatures T0 and the current
    ''' pressure estimate P0 only to evaluate the material functions. The old state always comes
    ''' from mP(Index0). The return value is a new array; mP itself is not written here.
    ''' </summary>
    Private Function PassoP(ByVal Index As Integer, ByVal Index0 As Integer, ByVal T0() As Double, ByVal P0() As Double) As Double()
        Dim i, d, k As Integer
        Dim m As Double

        ' Walks materials in mesh order so that i matches element numbering. i starts at 0 and is
        ' raised before use, so entries 1..mNx are filled.
        For k = 1 To mParete.materiali.Count
            Dim matk As ClsMateriale = mParete.materiali(k - 1)

            For d = 1 To matk.nX
                i = i + 1
                m = P0(i) / PressSat(T0(i))
                ' The ratio is capped at 1 before the CarDina functions are evaluated. For
                ' example, P0 = 2500 with PressSat = 2000 gives 1.25, which is evaluated as 1.
                If m > 1.0# Then m = 1.0#
                mDWphi(i) = matk.CarDina.DWphi(m)
                If matk.CarDina.TipoUM = 1 Then
                    mDWphi(i) *= matk.Rho
                Else
                    mDWphi(i) *= 1000.0#
                End If
                mDw(i) = matk.CarDina.Dw(m, matk.Rho)
            Next
        Next
        ' With hourly wind, the outer coefficient in the first diagonal entry follows mhpe(Index)
        ' instead of the start-row value set in ImpostaMatrP.
        If BVventOra = 1 Then
            mKp(0, 0) = mhpe(Index) + deltaAria / (mMu(1) * mDeltaX(1))
        End If
        ' The capillary option rebuilds the whole of mKp, adding to each element the term
        ' mDw·mDWphi/(PressSat·dx). mKp then depends on the temperatures of this call, and PassoT
        ' reuses it for the latent term on its next call.
        If Bcapill = 1 Then
            mKp(0, 0) = mhpe(Index) + deltaAria / (mMu(1) * mDeltaX(1)) + mDw(1) * mDWphi(1) / (PressSat(T0(1)) * mDeltaX(1))
            mKp(0, 1) = -deltaAria / (mMu(1) * mDeltaX(1)) - mDw(1) * mDWphi(1) / (PressSat(T0(1)) * mDeltaX(1))
            For k = 1 To mNx - 1
                mKp(k, k) = deltaAria / (mMu(k) * mDeltaX(k)) + deltaAria / (mMu(k + 1) * mDeltaX(k + 1)) + mDw(k) * mDWphi(k) / (PressSat(T0(k)) * mDeltaX(k)) + +mDw(k + 1) * mDWphi(k + 1) / (PressSat(T0(k + 1)) * mDeltaX(k + 1))
                mKp(k, k - 1) = -deltaAria / (mMu(k) * mDeltaX(k)) - mDw(k) * mDWphi(k) / (PressSat(T0(k)) * mDeltaX(k))
                mKp(k, k + 1) = -deltaAria / (mMu(k + 1) * mDeltaX(k + 1)) - mDw(k + 1) * mDWphi(k + 1) / (PressSat(T0(k + 1)) * mDeltaX(k + 1))
            Next
            mKp(mNx, mNx) = mhpi + deltaAria / (mMu(mNx) * mDeltaX(mNx)) + mDw(mNx) * mDWphi(mNx) / (PressSat(T0(mNx)) * mDeltaX(mNx))
            mKp(mNx, mNx - 1) = -deltaAria / (mMu(mNx) * mDeltaX(mNx)) - mDw(mNx) * mDWphi(mNx) / (PressSat(T0(mNx)) * mDeltaX(mNx))

        End If


        ' Capacity terms use mDWphi·dx/PressSat, with thirds on the diagonal and sixths off it as
        ' in the heat matrix. The implicit matrix mMatP is formed in the same loop.
        mMp(0, 0) = mDWphi(1) * mDeltaX(1) / (3.0# * PressSat(T0(1)))
        mMp(0, 1) = mDWphi(1) * mDeltaX(1) / (6.0# * PressSat(T0(1)))
        mMatP(0, 0) = mMp(0, 0) + mDeltaT * mKp(0, 0)
        mMatP(0, 1) = mMp(0, 1) + mDeltaT * mKp(0, 1)
        For k = 1 To mNx - 1
            mMp(k, k) = mDWphi(k) * mDeltaX(k) / (3.0# * PressSat(T0(k))) + mDWphi(k + 1) * mDeltaX(k + 1) / (3.0# * PressSat(T0(k + 1)))
            mMp(k, k - 1) = mDWphi(k) * mDeltaX(k) / (6.0# * PressSat(T0(k)))
            mMp(k, k + 1) = mDWphi(k + 1) * mDeltaX(k + 1) / (6.0# * PressSat(T0(k + 1)))
            mMatP(k, k) = mMp(k, k) + mDeltaT * mKp(k, k)
            mMatP(k, k - 1) = mMp(k, k - 1) + mDeltaT * mKp(k, k - 1)
            mMatP(k, k + 1) = mMp(k, k + 1) + mDeltaT * mKp(k, k + 1)
        Next
        mMp(mNx, mNx) = mDWphi(mNx) * mDeltaX(mNx) / (3.0# * PressSat(T0(mNx)))
        mMp(mNx, mNx - 1) = mDWphi(mNx) * mDeltaX(mNx) / (6.0# * PressSat(T0(mNx)))
        mMatP(mNx, mNx) = mMp(mNx, mNx) + mDeltaT * mKp(mNx, mNx)
        mMatP(mNx, mNx - 1) = mMp(mNx, mNx - 1) + mDeltaT * mKp(mNx, mNx - 1)


        ' The previous boundary values move to row 0 before the end terms are set for this step.
        mBp(0, 0) = mBp(1, 0)
        mBp(1, 0) = mhpe(Index) * mPe(Index)

        mBp(0, mNx) = mBp(1, mNx)
        mBp(1, mNx) = mhpi * mPi(Index)
        Dim P1, P2 As Double()
        ReDim P1(mNx), P2(mNx)

        ' P1 takes the old profile, and P2 = mMp·P1 plus mDeltaT times the end terms forms the
        ' right side of (mMp + mDeltaT·mKp)·P = right side.
        For k = 0 To mNx
            P1(k) = mP(Index0, k)
        Next
        ProdMatVett(mMp, P1, P2)

        P2(0) += mDeltaT * mBp(1, 0)
        P2(mNx) += mDeltaT * mBp(1, mNx)


        ' Ris overwrites P1 with the solution.
        Ris(mMatP, P2, P1)
        ' A node that held condensate at the previous row is pinned to PressSat. Any other node is
        ' limited to PressSat, so no stored pressure exceeds it.
        For k = 0 To mNx
            If mMa(Index0, k) > 0 Then
                P1(k) = PressSat(T0(k))
            Else
                P1(k) = Math.Min(P1(k), PressSat(T0(k)))

            End If
        Next

        Return P1
    End Function
    ''' <summary>
    ''' Updates condensate at row Index, only at nodes whose pressure was clamped to exactly
    ''' PressSat. The equality is exact only where the clamp assigned the PressSat value itself.
    ''' Other nodes are left untouched.
    ''' </summary>
    Private Sub CalcCondensa(ByVal Index As Integer, ByVal Index0 As Integer)
        If mP(Index, 0) = PressSat(mT(Index, 0)) Then
            ' At the outer surface, the imbalance is the flux arriving from element 1 minus the
            ' flux leaving through mhpe to the outside pressure.
            mG(Index, 0) = deltaAria * (mP(Index, 1) - mP(Index, 0)) / (mMu(1) * mDeltaX(1)) - mhpe(Index) * (mP(Index, 0) - mPe(Index))
            mMa(Index, 0) = mMa(Index0, 0) + mG(Index, 0) * mDeltaT * 1000.0#
            ' Condensate cannot go negative, so a drying rate larger than the stored amount
            ' empties the node to 0.
            If mMa(Index, 0) < 0 Then mMa(Index, 0) = 0.0#
            mMaMax = Math.Max(mMa(Index, 0), mMaMax)
        End If
        For k = 1 To mNx - 1
            If mP(Index, k) = PressSat(mT(Index, k)) Then
                ' At an inner node, the imbalance is the flux from element k+1 minus the flux into
                ' element k. A positive value means more vapour arrives than leaves.
                mG(Index, k) = deltaAria * ((mP(Index, k + 1) - mP(Index, k)) / (mMu(k + 1) * mDeltaX(k + 1)) - (mP(Index, k) - mP(Index, k - 1)) / (mMu(k) * mDeltaX(k)))
                mMa(Index, k) = mMa(Index0, k) + mG(Index, k) * mDeltaT * 1000.0#
                If mMa(Index, k) < 0 Then mMa(Index, k) = 0.0#
                mMaMax = Math.Max(mMa(Index, k), mMaMax)
            End If
        Next
        If mP(Index, mNx) = PressSat(mT(Index, mNx)) Then
            ' At the inner surface, the imbalance is the flux in from the room through mhpi minus
            ' the flux out through element mNx.
            mG(Index, mNx) = mhpi * (mPi(Index) - mP(Index, mNx)) - deltaAria * (mP(Index, mNx) - mP(Index, mNx - 1)) / (mMu(mNx) * mDeltaX(mNx))
            mMa(Index, mNx) = mMa(Index0, mNx) + mG(Index, mNx) * mDeltaT * 1000.0#
            If mMa(Index, mNx) < 0 Then mMa(Index, mNx) = 0.0#
            mMaMax = Math.Max(mMa(Index, mNx), mMaMax)
        End If
    End Sub
    ''' <summary>
    ''' Solves the steady vapour profile mKp·P = boundary vector, with no capacity term. It then
    ''' clamps each node to PressSat of mT(mNini), resets the pressure extremes, and reallocates mG
    ''' and mMa to zero before seeding condensate at the start row.
    ''' </summary>
    Private Sub CalcCondIniP()
        If mBp IsNot Nothing Then
            Dim P0(), B0() As Double
            ReDim P0(mNx), B0(mNx)
            For k = 0 To mNx
                B0(k) = mBp(1, k)
            Next
            Ris(mKp, B0, P0)
            ' The extremes start from 10000 and 0, so the first clamped profile replaces both.
            mPmin = 10000.0#
            mPmax = 0.0#
            mPsatMax = 0.0#
            For k = 0 To mNx
                mP(mNini, k) = Math.Min(P0(k), PressSat(mT(mNini, k)))
                mPmin = Math.Min(mP(mNini, k), mPmin)
                mPmax = Math.Max(mP(mNini, k), mPmax)
                mPsatMax = Math.Max(PressSat(mT(mNini, k)), mPsatMax)

            Next

            ReDim mG(mNt, mNx), mMa(mNt, mNx)
            mMaMax = 0.0#
            ' The start row stores condensate only where the imbalance is positive, with one
            ' step's worth: mG·mDeltaT·1000.
            If mP(mNini, 0) = PressSat(mT(mNini, 0)) Then
                mG(mNini, 0) = deltaAria * (mP(mNini, 1) - mP(mNini, 0)) / (mMu(1) * mDeltaX(1)) - mhpe(mNini) * (mP(mNini, 0) - mPe(mNini))
                If mG(mNini, 0) > 0 Then mMa(mNini, 0) = mG(mNini, 0) * mDeltaT * 1000.0#
            End If
            For k = 1 To mNx - 1
                If mP(mNini, k) = PressSat(mT(mNini, k)) Then
                    mG(mNini, k) = deltaAria * ((mP(mNini, k + 1) - mP(mNini, k)) / (mMu(k + 1) * mDeltaX(k + 1)) - (mP(mNini, k) - mP(mNini, k - 1)) / (mMu(k) * mDeltaX(k)))
                    If mG(mNini, k) > 0 Then mMa(mNini, k) = mG(mNini, k) * mDeltaT * 1000.0#
                End If
            Next
            If mP(mNini, mNx) = PressSat(mT(mNini, mNx)) Then
                mG(mNini, mNx) = mhpi * (mPi(mNini) - mP(mNini, mNx)) - deltaAria * (mP(mNini, mNx) - mP(mNini, mNx - 1)) / (mMu(mNx) * mDeltaX(mNx))
                If mG(mNini, mNx) > 0 Then mMa(mNini, mNx) = mG(mNini, mNx) * mDeltaT * 1000.0#

            End If


        End If
    End Sub
    ''' <summary>
    ''' Fills outer vapour pressure and the outer vapour coefficient for each hour of each simulated
    ''' year. Both arrays are sized to the larger of mNt and 8760·mNanni, so hourly climate data
    ''' fits even when mNt is shorter.
    ''' </summary>
    Private Sub ImpostaPe()
        Dim a, k As Integer
        ReDim mPe(Math.Max(mNt, 8760 * mNanni)), mhpe(Math.Max(mNt, 8760 * mNanni))
        For a = 0 To mNanni - 1 ' x gestire i m anni non gestito in Pan x condens interst
            ' The coefficient is deltaAria·(67 + 90·wind speed), taken per hour from ClimaOra when
            ' BVventOra is 1 and from the constant Vvent otherwise.
            If BVventOra = 1 Then
                For k = 0 To 8760
                    mhpe(8760 * a + k) = deltaAria * (67.0# + 90.0# * Prog.ClimaOra.VventOra(k))
                Next
            Else
                For k = 0 To 8760
                    mhpe(8760 * a + k) = deltaAria * (67.0# + 90.0# * Vvent)
                Next
            End If

            For k = 0 To 8760
                mPe(8760 * a + k) = Prog.ClimaOra.PressOra(k)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the inner vapour coefficient from orientation, then the inner pressure per time row by
    ''' one of three TipoCalcSup modes. Mode 0 adds an excess that depends on outer temperature to
    ''' mPe. Mode 1 takes PhiI percent of PressSat(Ti). Mode 2 adds an excess derived from G, air
    ''' change and volume. It needs mTe, mTi and mPe already filled.
    ''' </summary>
    Private Sub ImpostaPi()
        Dim DeltaP As Double
        Select Case mParete.Orient
            Case 0
                mhpi = deltaAria / 0.004
            Case -1
                mhpi = deltaAria / 0.03
            Case Else
                mhpi = deltaAria / 0.008
        End Select

        ReDim mPi(mNt)
        If TipoClima = 1 Then
            For an = 0 To mNanni - 1
                Select Case mParete.CondSup.TipoCalcSup
                    ' The excess is DpMax at or below 0, DpMin above 20, and linear in between.
                    ' For example, DpMin 0 and DpMax 400 at Te = 10 give 0 + 400·10/20 = 200.
                    Case 0
                        For i = 0 To 8760
                            If mTe(an * 8760 + i) > 0.0# Then
                                If mTe(an * 8760 + i) > 20.0# Then
                                    DeltaP = mParete.CondSup.DpMin
                                Else
                                    DeltaP = mParete.CondSup.DpMin + (mParete.CondSup.DpMax - mParete.CondSup.DpMin) * (20.0# - mTe(i)) / 20.0#
                                End If
                            Else
                                DeltaP = mParete.CondSup.DpMax
                            End If
                            mPi(an * 8760 + i) = mPe(an * 8760 + i) + DeltaP
                        Next
                    Case 1
                        For i = 0 To 8760
                            mPi(an * 8760 + i) = PressSat(mTi(an * 8760 + i)) * mParete.CondSup.PhiI / 100

                        Next
                    Case 2
                        ' When Nconst is 0, the air-change rate varies hourly as RicAria0 +
                        ' RicAria1·Te; otherwise the constant RicAria is used.
                        Dim RicAria As Double
                        RicAria = mParete.CondSup.RicAria
                        For i = 0 To 8760
                            If mParete.CondSup.Nconst = 0 Then
                                RicAria = mParete.CondSup.RicAria0 + mParete.CondSup.RicAria1 * mTe(i)
                            End If
                            ' A non-positive air change times volume gives no excess, which avoids
                            ' dividing by zero.
                            If RicAria * mParete.CondSup.Vol > 0.0# Then
                                DeltaP = 462.0# * ((mTi(an * 8760 + i) + mTe(an * 8760 + i)) / 2.0# + 273.0#) * mParete.CondSup.G / (RicAria * mParete.CondSup.Vol)
                            Else
                                DeltaP = 0.0#
                            End If
                            mPi(an * 8760 + i) = mPe(an * 8760 + i) + DeltaP
                        Next

                End Select

            Next
        Else
            Select Case mParete.CondSup.TipoCalcSup
                Case 0
                    For i = 0 To mNt
                        If mTe(i) > 0.0# Then
                            If mTe(i) > 20.0# Then
                                DeltaP = mParete.CondSup.DpMin
                            Else
                                DeltaP = mParete.CondSup.DpMin + (mParete.CondSup.DpMax - mParete.CondSup.DpMin) * (20.0# - mTe(i)) / 20.0#
                            End If
                        Else
                            DeltaP = mParete.CondSup.DpMax
                        End If
                        mPi(i) = mPe(i) + DeltaP
                    Next
                Case 1
                    For i = 0 To mNt
                        mPi(i) = PressSat(mTi(i)) * mParete.CondSup.PhiI / 100

                    Next
                Case 2
                    Dim RicAria As Double
                    RicAria = mParete.CondSup.RicAria
                    For i = 0 To mNt
                        If mParete.CondSup.Nconst = 0 Then
                            RicAria = mParete.CondSup.RicAria0 + mParete.CondSup.RicAria1 * mTe(i)
                        End If
                        If RicAria * mParete.CondSup.Vol > 0.0# Then
                            DeltaP = 462.0# * ((mTi(i) + mTe(i)) / 2.0# + 273.0#) * mParete.CondSup.G / (RicAria * mParete.CondSup.Vol)
                        Else
                            DeltaP = 0.0#
                        End If
                        mPi(i) = mPe(i) + DeltaP
                    Next

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Assembles the vapour conductance matrix and boundary vector from start-row values. The
    ''' element terms are deltaAria/(Mu·dx), the ends add mhpe(mNini) and mhpi, and inner nodes have
    ''' zero boundary load.
    ''' </summary>
    Private Sub ImpostaMatrP()
        Dim k As Integer, dx As Double
        ReDim mBp(1, mNx), mMp(mNx, mNx), mKp(mNx, mNx), mMatP(mNx, mNx)
        mKp(0, 0) = mhpe(mNini) + deltaAria / (mMu(1) * mDeltaX(1))
        mKp(0, 1) = -deltaAria / (mMu(1) * mDeltaX(1))
        For k = 1 To mNx - 1

            mKp(k, k) = deltaAria / (mMu(k) * mDeltaX(k)) + deltaAria / (mMu(k + 1) * mDeltaX(k + 1))
            mKp(k, k - 1) = -deltaAria / (mMu(k) * mDeltaX(k))
            mKp(k, k + 1) = -deltaAria / (mMu(k + 1) * mDeltaX(k + 1))
        Next
        mKp(mNx, mNx) = deltaAria / (mMu(mNx) * mDeltaX(mNx)) + mhpi
        mKp(mNx, mNx - 1) = -deltaAria / (mMu(mNx) * mDeltaX(mNx))

        mBp(1, 0) = mhpe(mNini) * mPe(mNini)
        mBp(1, mNx) = mhpi * mPi(mNini)
        For k = 1 To mNx - 1
            mBp(1, k) = 0.0#
        Next


    End Sub

    ''' <summary>
    ''' Runs a full simulation. The setup order is required. ImpostaX must size the arrays before
    ''' anything else. Outer series must exist before inner ones, because ImpostaTi and ImpostaPi
    ''' read mTe and mPe. The heat matrices and steady profile must precede the vapour ones, because
    ''' CalcCondIniP reads mT(mNini). Fluxes are derived at the end.
    ''' </summary>
    Public Sub Calcola()
        Bannulla = False
        ImpostaX()

        frmDina.PrbTempo.Maximum = mNt

        ' mUc gets columns 0..mNx+2 although CalcFlusso writes 0..mNx+1.
        ReDim mT(mNt, mNx), mP(mNt, mNx), mFlusso(mNt, mNx + 1), mUc(mNt, mNx + 1 + 1)
        ReDim mUm(mNx + 1 + 1)
        ImpostaTe()
        ImpostaTi()
        ImpostaMatrT()
        CalcCondIniT()
        ImpostaPe()
        ImpostaPi()
        ImpostaMatrP()
        CalcCondIniP()
        Dim P0(mNx), T0(mNx), P2(mNx), T2(mNx) As Double

        ' In the daily mode, the 24-hour cycle is repeated, feeding the last row back as the new
        ' first row until the largest change at any node drops to 0.01 or below. For example, if T
        ' at row 24 differs from row 0 by at most 0.004 at every node, the loop stops.
        If TipoClima = 0 Then
            Dim er0 As Double = 0.01
            Dim er As Double = 1.0#
            Dim erPrec As Double = 10.0#
            mNiter = 0
            While er > er0
                For i = 1 To mNt
                    For k = 0 To mNx
                        ' Only the heat step runs in this mode. The vapour pressures passed in
                        ' stay at row 0 throughout.
                        P0(k) = mT(i - 1, k)
                        P2(k) = mP(0, k)
                    Next
                    P0 = PassoT(i, i - 1, P0, P2)
                    For k = 0 To mNx
                        mT(i, k) = P0(k)
                    Next
                    frmDina.PrbTempo.Value = i
                    Application.DoEvents()

                Next
                er = 0.0#
                For k = 0 To mNx
                    If er < Math.Abs(mT(mNt, k) - mT(0, k)) Then er = Math.Abs(mT(mNt, k) - mT(0, k))
                    mT(0, k) = mT(mNt, k)
                Next
                mNiter += 1
                My.Application.DoEvents()

                ' After the second pass, a rising change aborts with a message and keeps the last
                ' cycle computed.
                If Niter > 2 And er > erPrec Then
                    MessageBox.Show("Non converge")
                    Exit While
                End If
                erPrec = er

            End While

        Else

            ' For the other climate types, each step iterates PassoT then PassoP, each time
            ' feeding the new estimates back, until they stop changing or 1000 passes are reached.
            Dim er As Integer
            Dim erIn As Double = 0.01
            Dim erOut As Double = 1.0#
            ' Rows mNini+1..mNt are solved first. Step 0 is then solved from row mNt, treating the
            ' period as cyclic, and finally rows 1..mNini−1. Row mNini keeps its steady starting
            ' profile.
            For i = mNini + 1 To mNt
                Application.DoEvents()
                If Bannulla Then Exit Sub
                er = 0
                erOut = 1.0#
                For k = 0 To mNx
                    T0(k) = mT(i - 1, k)
                    P0(k) = mP(i - 1, k)
                Next
                While (erOut > erIn And er < 1000)
                    T2 = PassoT(i, i - 1, T0, P0)
                    P2 = PassoP(i, i - 1, T2, P0)
                    erOut = 0.0#
                    For k = 0 To mNx
                        erOut = Math.Max(erOut, Math.Abs(T2(k) - T0(k)))
                        ' Pressure changes are divided by 100 before comparison. A temperature
                        ' change of 0.005 with a pressure change of 2 therefore gives 0.02, which
                        ' exceeds 0.01 and keeps iterating.
                        erOut = Math.Max(erOut, Math.Abs(P2(k) - P0(k)) / 100.0#)
                        T0(k) = T2(k)
                        P0(k) = P2(k)
                    Next
                    er += 1

                End While
                For k = 0 To mNx
                    mT(i, k) = T2(k)
                    mP(i, k) = P2(k)
                    ' Extremes are updated only from converged rows. Condensate is updated
                    ' afterward, against the previous row.
                    mPmin = Math.Min(mP(i, k), mPmin)
                    mPmax = Math.Max(mP(i, k), mPmax)
                    mPsatMax = Math.Max(PressSat(mT(i, k)), mPsatMax)
                Next
                CalcCondensa(i, i - 1)
                frmDina.PrbTempo.Value = i - mNini

            Next
            er = 0
            erOut = 1.0#
            For k = 0 To mNx
                T0(k) = mT(mNt, k)
                P0(k) = mP(mNt, k)
            Next
            While erOut > erIn And er < 1000
                ' The wrap step uses row mNt as its previous state, so row 0 follows the end of
                ' the period.
                T2 = PassoT(0, mNt, T0, P0)
                P2 = PassoP(0, mNt, T2, P0)
                erOut = 0.0#
                For k = 0 To mNx
                    erOut = Math.Max(erOut, Math.Abs(T2(k) - T0(k)))
                    erOut = Math.Max(erOut, Math.Abs(P2(k) - P0(k)) / 100.0#)
                    T0(k) = T2(k)
                    P0(k) = P2(k)
                Next
                er += 1

            End While
            For k = 0 To mNx
                mT(0, k) = T2(k)
                mP(0, k) = P2(k)
                mPmin = Math.Min(mP(0, k), mPmin)
                mPmax = Math.Max(mP(0, k), mPmax)
                mPsatMax = Math.Max(PressSat(mT(0, k)), mPsatMax)
            Next
            CalcCondensa(0, mNt)
            ' The progress value counts steps done since mNini, so it reaches mNt after the
            ' wrap-around part.
            frmDina.PrbTempo.Value = mNt - mNini
            Application.DoEvents()

            For i = 1 To mNini - 1
                Application.DoEvents()
                If Bannulla Then Exit Sub
                er = 0
                erOut = 1.0#
                For k = 0 To mNx
                    T0(k) = mT(i - 1, k)
                    P0(k) = mP(i - 1, k)
                Next
                While (erOut > erIn And er < 1000)
                    T2 = PassoT(i, i - 1, T0, P0)
                    P2 = PassoP(i, i - 1, T2, P0)
                    erOut = 0.0#
                    For k = 0 To mNx
                        erOut = Math.Max(erOut, Math.Abs(T2(k) - T0(k)))
                        erOut = Math.Max(erOut, Math.Abs(P2(k) - P0(k)) / 100.0#)

                        T0(k) = T2(k)
                        P0(k) = P2(k)
                    Next
                    er += 1

                End While
                For k = 0 To mNx
                    mT(i, k) = T2(k)
                    mP(i, k) = P2(k)
                    mPmin = Math.Min(mP(i, k), mPmin)
                    mPmax = Math.Max(mP(i, k), mPmax)
                    mPsatMax = Math.Max(PressSat(mT(i, k)), mPsatMax)

                Next
                CalcCondensa(i, i - 1)
                frmDina.PrbTempo.Value = mNt - mNini + i
                Application.DoEvents()
            Next
        End If
        CalcFlusso()

    End Sub
    ''' <summary>
    ''' Splits each layer into nX = Round(target·layer thickness/wall thickness) elements, at least
    ''' 1. For example, a target of 40 and a layer of 0.1 in a 0.3 wall gives Round(13.33) = 13
    ''' elements of 0.1/13 each. mNx then becomes the actual total, such as 39 for three equal
    ''' layers. Per-element property arrays are then filled in mesh order.
    ''' </summary>
    Private Sub ImpostaX()
        Dim k As Integer
        For Each mat As ClsMateriale In mParete.materiali
            ' Math.Round rounds halves to the nearest even integer by default, so 12.5 gives 12.
            mat.nX = Math.Round(mNx * mat.Spess / mParete.Spess)
            If mat.nX < 1 Then mat.nX = 1
            mat.deltaX = mat.Spess / mat.nX
        Next
        mNx = 0
        For Each mat As ClsMateriale In mParete.materiali
            mNx += mat.nX
        Next
        ReDim mDeltaX(mNx), mLambda(mNx), mRho(mNx), mC(mNx), mMu(mNx), mW(mNt, mNx), mDWphi(mNx), mDw(mNx), pcm(mNx)
        If BlambdaVar = 1 Then
            ReDim mLambdaProg(mNt, mNx)
        End If
        mLambdaProgMax = 0.0#

        IDpcm = 0
        For i = 1 To mParete.materiali.Count
            Dim mat As ClsMateriale = mParete.materiali(i - 1)
            If mat.cat = "PCM" Then IDpcm = mat.ID
            For j = 1 To mat.nX
                k += 1
                mDeltaX(k) = mat.deltaX
                ' A zero conductivity is derived from thickness over resistance and written back
                ' into the material.
                If mat.Lambda = 0.0# Then mat.Lambda = mat.Spess / mat.Res
                mLambda(k) = mat.Lambda
                mRho(k) = mat.Rho
                mC(k) = mat.C
                If mat.cat = "PCM" Then pcm(k) = i
                ' A zero Mu is replaced by 1 for this run only, which keeps deltaAria/(Mu·dx)
                ' finite.
                If mat.Mu = 0.0# Then
                    mMu(k) = 1.0#
                Else
                    mMu(k) = mat.Mu
                End If
                If BlambdaVar = 1 Then
                    mLambdaProg(0, k) = mLambda(k)
                    mLambdaProgMax = Math.Max(mLambdaProg(0, k), mLambdaProgMax)
                End If
            Next
            If BlambdaVar = 1 Then
                mLambdaProg(0, 0) = mLambdaProg(0, 1)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Assembles the heat conductance, capacity and implicit matrices from element properties, with
    ''' mhe and mhi of the start row at the ends. It also sets the boundary loads: outer air term,
    ''' plus absorbed radiation when mBrad is 1, minus sky loss when BPhiSky is 1.
    ''' </summary>
    Private Sub ImpostaMatrT()
        Dim i As Integer
        ReDim mBt(1, mNx), mMt(mNx, mNx), mKt(mNx, mNx), mMatT(mNx, mNx)
        mKt(0, 0) = mhe(mNini) + mLambda(1) / mDeltaX(1)
        mKt(0, 1) = -mLambda(1) / mDeltaX(1)
        mMt(0, 0) = mRho(1) * mC(1) * mDeltaX(1) / 3.0#
        mMt(0, 1) = mRho(1) * mC(1) * mDeltaX(1) / 6.0#
        mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
        mMatT(0, 1) = mMt(0, 1) + mDeltaT * mKt(0, 1)
        For i = 1 To mNx - 1
            mKt(i, i) = mLambda(i) / mDeltaX(i) + mLambda(i + 1) / mDeltaX(i + 1)
            mKt(i, i - 1) = -mLambda(i) / mDeltaX(i)
            mKt(i, i + 1) = -mLambda(i + 1) / mDeltaX(i + 1)
            mMt(i, i) = (mRho(i) * mC(i) * mDeltaX(i) + mRho(i + 1) * mC(i + 1) * mDeltaX(i + 1)) / 3.0#
            mMt(i, i - 1) = mRho(i) * mC(i) * mDeltaX(i) / 6.0#
            mMt(i, i + 1) = mRho(i + 1) * mC(i + 1) * mDeltaX(i + 1) / 6.0#
            mMatT(i, i) = mMt(i, i) + mDeltaT * mKt(i, i)
            mMatT(i, i - 1) = mMt(i, i - 1) + mDeltaT * mKt(i, i - 1)
            mMatT(i, i + 1) = mMt(i, i + 1) + mDeltaT * mKt(i, i + 1)
        Next
        mKt(mNx, mNx) = mLambda(mNx) / mDeltaX(mNx) + mhi(mNini)
        mKt(mNx, mNx - 1) = -mLambda(mNx) / mDeltaX(mNx)
        mMt(mNx, mNx) = mRho(mNx) * mC(mNx) * mDeltaX(mNx) / 3.0#
        mMt(mNx, mNx - 1) = mRho(mNx) * mC(mNx) * mDeltaX(mNx) / 6.0#
        mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
        mMatT(mNx, mNx - 1) = mMt(mNx, mNx - 1) + mDeltaT * mKt(mNx, mNx - 1)
        mBt(1, 0) = mhe(mNini) * mTe(mNini)
        If mBrad = 1 Then
            mBt(1, 0) += mParete.SupEst.Alpha * mRad(mNini)
        End If
        If BPhiSky = 1 Then
            mBt(1, 0) -= mPhiSky(mNini)
        End If

        mBt(1, mNx) = mhi(mNini) * mTi(mNini)


    End Sub
    ''' <summary>
    ''' Solves mKt·T = boundary vector, with no capacity term, for the steady profile at row mNini.
    ''' It does nothing when the matrices have not been built.
    ''' </summary>
    Private Sub CalcCondIniT()
        If mBt IsNot Nothing Then
            Dim T0(), B0() As Double
            ReDim T0(mNx), B0(mNx)
            For k = 0 To mNx
                B0(k) = mBt(1, k)
            Next
            Ris(mKt, B0, T0)
            For k = 0 To mNx
                mT(mNini, k) = T0(k)
            Next

        End If
    End Sub
    ''' <summary>
    ''' Fills outer temperature, outer coefficient, radiation and sky loss per time row, according
    ''' to TipoClima. It accumulates 1/mhe when coefficients are computed and divides the sum by mNt
    ''' to give mRseM.
    ''' </summary>
    Private Sub ImpostaTe()
        Dim a As Integer
        ReDim mTe(mNt), mhe(mNt), mRad(mNt), mPhiSky(mNt)


        Dim dT As Double = 5.0#
        Select Case TipoClima
            Case 0
            ' A zero Rse means the default coefficient 13.5 is used when coefficients are not
            ' computed.
            If Rse = 0 Then
                mhe(0) = 13.5
            Else
                mhe(0) = 1.0# / Rse
            End If
            mRseM = 0.0#
            For i = 0 To mNt
                mTe(i) = Prog.Clima.TempOraEst(i)
                mRad(i) = mParete.SupEst.bIrr * Prog.Clima.IrrOra(i, mParete.Orient)
                ' dT is a radiative coefficient of the form 4·Eps·sigma·(T − zeroAss)^3. It is
                ' added to the convective coefficient and also scales the sky loss.
                dT = 4.0# * mParete.SupEst.Eps * sigma * (Prog.Clima.TempOraEst(i) - zeroAss) ^ 3
                If BcalcRse = 1 Then
                    If BVventOra = 0 Then
                        mhe(i) = 4.0# + 4.0# * Vvent
                    Else
                        mhe(i) = 20.0#
                    End If
                    mhe(i) += dT
                    mRseM += 1.0# / mhe(i)
                Else
                    mhe(i) = mhe(0)
                End If

                ' With measured sky temperature, sky loss is proportional to Te − Tsky; otherwise
                ' the fixed difference DeltaTsky is used. Fsky weights it by orientation.
                If BTskyMis = 1 Then
                    mPhiSky(i) = Fsky() * dT * (mTe(i) - Tsky)
                Else
                    mPhiSky(i) = Fsky() * dT * mParete.CondEsterne.DeltaTsky

                End If

            Next
            Case 1 ' x ora
            ' Hourly mode forces 8760 rows per year and a 3600 s step, whatever the constructor
            ' set.
            mNt = (8760 * mNanni)
            mDeltaT = 3600.0#
            If Rse = 0 Then
                mhe(0) = 1.0# / 0.04
            Else
                mhe(0) = 1.0# / Rse
            End If
            For a = 0 To mNanni - 1
                For i = 0 To 8760
                    mTe(8760 * a + i) = Prog.ClimaOra.TeOra(i)
                    mRad(8760 * a + i) = Prog.ClimaOra.RadOraOrient(i, Parete.Orient)
                    dT = 4.0# * mParete.SupEst.Eps * sigma * (mTe(i) - zeroAss) ^ 3

                    If BcalcRse = 1 Then
                        If BVventOra = 0 Then
                            mhe(8760 * a + i) = 4.0# + 4.0# * Vvent
                        Else
                            mhe(8760 * a + i) = 4.0# + 4.0# * Prog.ClimaOra.VventOra(i)
                        End If
                        mhe(8760 * a + i) += dT
                        mRseM += 1.0# / mhe(8760 * a + i)
                    Else
                        mhe(8760 * a + i) = mhe(0)
                    End If
                    If BTskyMis = 1 Then
                        mPhiSky(8760 * a + i) = Fsky() * dT * (mTe(8760 * a + i) - Tsky)
                    Else
                        mPhiSky(8760 * a + i) = Fsky() * dT * mParete.CondEsterne.DeltaTsky
                    End If

                Next
            Next

            Case 2 '  x ora tempo esterno misurato con interpol lineare

            ' With measured surface temperature, a coefficient of 1000 makes the outer boundary
            ' term dominate, so node 0 closely follows TseMis.
            mhe(0) = 1000.0#
            For i = 0 To mNt
                mhe(i) = 1000.0#
                mTe(i) = mParete.CondEsterne.TseMis(i)
            Next
        End Select

        mRseM /= mNt
    End Sub
    ''' <summary>
    ''' Returns the sky-view weight. It is 0 for orientations below 0, 0.5 for orientations above 1,
    ''' and 1 for 0 and 1.
    ''' </summary>
    Private Function Fsky() As Double
        Fsky = 1.0#
        If mParete.Orient < 0 Then
            Fsky = 0.0#
        ElseIf mParete.Orient > 1 Then
            Fsky = 0.5
        End If

    End Function
    ''' <summary>
    ''' Sets inner temperature and inner coefficient per row. Orientation picks a convective part dT
    ''' and a default coefficient, and a positive Rsi overrides the default. mRsiM is averaged the
    ''' same way as mRseM.
    ''' </summary>
    Private Sub ImpostaTi()
        Dim dT As Double
        ReDim mTi(mNt), mhi(mNt)
        Select Case mParete.Orient
            Case 0
                dT = 5.0#
                mhi(0) = 1.0# / 0.1
            Case -1
                dT = 0.7
                mhi(0) = 1.0# / 0.17
            Case Else
                dT = 2.5
                mhi(0) = 1.0# / 0.13

        End Select
        If Rsi > 0.0# Then
            mhi(0) = 1.0# / Rsi
        End If
        mRsiM = 0.0#
        Select Case TipoClima
            Case 0 ' climatizz
            For i = 0 To mNt
                mTi(i) = mTsetC
                If BcalcRse = 1 Then
                    mhi(i) = dT + 4.0# * mEpsI * sigma * (mTi(i) - zeroAss) ^ 3
                    mRsiM += 1.0# / mhi(i)
                Else
                    mhi(i) = mhi(0)
                End If

            Next
            Case 1 'x ora
            Dim T24 As Double
            For an = 0 To mNanni - 1
                For i = 0 To 8760
                    ' The first 24 hours of the first year use the heating setpoint, which keeps
                    ' the running mean below from reading before index 0.
                    If an = 0 And i < 24 Then
                        mTi(i) = mTsetH
                    Else
                        T24 = 0.0#
                        ' T24 is the mean outer temperature of the current hour and the 23 before
                        ' it. Below 10 it gives the heating setpoint, above 20 the cooling one,
                        ' and in between a linear blend. For example, setpoints 20 and 26 with T24
                        ' = 15 give 20 + 6·0.5 = 23.
                        For j = 0 To 23
                            T24 += mTe(an * 8760 + i - j)
                        Next
                        T24 /= 24.0#
                        If T24 < 10.0# Then
                            mTi(an * 8760 + i) = mTsetH
                        ElseIf T24 > 20.0# Then
                            mTi(an * 8760 + i) = mTsetC
                        Else
                            mTi(an * 8760 + i) = mTsetH + (mTsetC - mTsetH) * (T24 - 10.0#) / 10.0#
                        End If
                    End If

                    If BcalcRse = 1 Then
                        mhi(an * 8760 + i) = dT + 4.0# * mEpsI * sigma * (mTi(i) - zeroAss) ^ 3
                        mRsiM += 1.0# / mhi(an * 8760 + i)
                    Else
                        mhi(an * 8760 + i) = mhi(0)
                    End If
                Next
            Next
            Case 2

            For i = 0 To mNt
                ' The inner temperature follows the outer one, clamped between the two setpoints.
                mTi(i) = Math.Max(mTsetH, Math.Min(mTsetC, mTe(i)))
                mhi(i) = mhi(0)
            Next
        End Select
        mRsiM /= mNt

    End Sub
    ''' <summary>
    ''' Updates the heat capacity of every PCM element from its temperature at row Index using the
    ''' material's Tcp/Cp tables. The search starts from the shared segment index. The capacity and
    ''' implicit matrix rows touching PCM elements are then rebuilt.
    ''' </summary>
    Private Sub ScriviMatPcm(ByVal Index As Integer)
        Dim i, k2 As Integer
        Dim matk As New ClsMateriale
        For k = 1 To mNx
            If pcm(k) > 0 Then
                matk = mParete.materiali(pcm(k) - 1)
                ' The tables are 1-based. indTcp 0 means below Tcp(1), and DimVett means above the
                ' last entry. Between those, the search walks up or down from the last segment
                ' depending on whether the temperature rose above the previous one.
                If indTcp = 0 Then Tcp1 = matk.Tcp(1)
                If mT(Index, k) < matk.Tcp(1) Then
                    indTcp = 0
                ElseIf mT(Index, k) > matk.Tcp(matk.DimVett) Then
                    indTcp = matk.DimVett
                Else
                    If mT(Index, k) > Tcp1 Then
                        While mT(Index, k) > matk.Tcp(indTcp + 1)
                            indTcp += 1
                        End While
                    Else
                        While mT(Index, k) < matk.Tcp(indTcp)
                            indTcp -= 1
                        End While
                    End If
                End If
                ' Row 0 has no earlier row in this pass, so it always uses the heating table.
                ' Other rows use CpDec when the node cooled compared with the row before, and Cp
                ' otherwise.
                If Index = 0 Then
                    If indTcp = 0 Then
                        mC(k) = matk.Cp(1)
                    ElseIf indTcp = matk.DimVett Then
                        mC(k) = matk.Cp(indTcp)
                    Else
                        mC(k) = Interp(mT(Index, k), matk.Tcp(indTcp), matk.Tcp(indTcp + 1), matk.Cp(indTcp), matk.Cp(indTcp + 1))
                    End If
                Else
                    If mT(Index, k) < mT(Index - 1, k) Then
                        If indTcp = 0 Then
                            mC(k) = matk.CpDec(1)
                        ElseIf indTcp = matk.DimVett Then
                            mC(k) = matk.CpDec(indTcp)
                        Else
                            mC(k) = Interp(mT(Index, k), matk.Tcp(indTcp), matk.Tcp(indTcp + 1), matk.CpDec(indTcp), matk.CpDec(indTcp + 1))
                        End If
                    Else
                        If indTcp = 0 Then
                            mC(k) = matk.Cp(1)
                        ElseIf indTcp = matk.DimVett Then
                            mC(k) = matk.Cp(indTcp)
                        Else
                            mC(k) = Interp(mT(Index, k), matk.Tcp(indTcp), matk.Tcp(indTcp + 1), matk.Cp(indTcp), matk.Cp(indTcp + 1))
                        End If
                    End If

                End If
                Tcp1 = mT(Index, k)
            End If

        Next
        ' Only rows whose neighbouring elements include a PCM element are rebuilt. Other rows keep
        ' whatever mMt and mMatT already hold.
        For k = 0 To mNx
            k2 = k
            Select Case k2
                Case 0
                    If pcm(1) > 0 Then
                        mMt(k, k) = (mRho(1) * mC(1)) * mDeltaX(k + 1) / 3.0#
                        mMt(k, k + 1) = mRho(1) * mC(1) * mDeltaX(k + 1) / 6.0#
                        mMatT(k, k) = mMt(k, k) + mDeltaT * mKt(k, k)
                        mMatT(k, k + 1) = mMt(k, k + 1) + mDeltaT * mKt(k, k + 1)
                    End If
                Case mNx
                    If pcm(mNx) > 0 Then
                        mMt(k, k) = (mRho(mNx) * mC(mNx)) * mDeltaX(k) / 3.0#
                        mMt(k, k - 1) = mRho(mNx) * mC(mNx) * mDeltaX(k) / 6.0#
                        mMatT(k, k) = mMt(k, k) + mDeltaT * mKt(k, k)
                        mMatT(k, k - 1) = mMt(k, k - 1) + mDeltaT * mKt(k, k - 1)
                    End If
                Case Else
                    If pcm(k) + pcm(k + 1) > 0 Then
                        mMt(k, k) = (mRho(k) * mC(k) * mDeltaX(k) + mRho(k + 1) * mC(k + 1) * mDeltaX(k + 1)) / 3.0#
                        mMt(k, k - 1) = mRho(k) * mC(k) * mDeltaX(k) / 6.0#
                        mMt(k, k + 1) = mRho(k + 1) * mC(k + 1) * mDeltaX(k + 1) / 6.0#
                        mMatT(k, k) = mMt(k, k) + mDeltaT * mKt(k, k)
                        mMatT(k, k - 1) = mMt(k, k - 1) + mDeltaT * mKt(k, k - 1)
                        mMatT(k, k + 1) = mMt(k, k + 1) + mDeltaT * mKt(k, k + 1)
                    End If
            End Select

        Next

    End Sub
    ''' <summary>
    ''' Solves mat·x = t by Cholesky factorisation. It reads only the lower triangle of mat, which
    ''' must be symmetric positive-definite for the square roots to be real. Forward substitution
    ''' writes y into x, and back substitution with the transpose overwrites it. For example, mat =
    ''' [4] and t = [8] give L = 2, y = 4, x = 2.
    ''' </summary>
    Private Sub Ris(ByRef mat(,) As Double, ByRef t() As Double, ByRef x() As Double)
        ' The system size comes from t, so mat and x must have at least t.Length rows. A dense L
        ' is allocated on every call.
        Dim n As Integer = t.Length - 1
        Dim L(n, n) As Double
        Dim s As Double

        ' cholesky 
        For i = 0 To n

            For j = 0 To i - 1
                s = 0.0#
                For k = 0 To j - 1
                    s = s + L(i, k) * L(j, k)
                Next
                L(i, j) = (mat(i, j) - s) / L(j, j)
            Next
            s = 0.0#
            For k = 0 To i - 1
                s = s + L(i, k) * L(i, k)
            Next
            L(i, i) = Math.Sqrt(mat(i, i) - s)

        Next

        For i = 0 To n
            s = 0.0#
            For k = 0 To i - 1
                s = s + L(i, k) * x(k)
            Next
            x(i) = (t(i) - s) / L(i, i)
        Next

        For i = n To 0 Step -1
            s = 0.0#
            For k = i + 1 To n
                s += L(k, i) * x(k)
            Next
            x(i) = ((x(i) - s)) / L(i, i)
        Next

    End Sub
    ''' <summary>
    ''' Advances temperature from row Index0 to row Index, given temperature and pressure estimates
    ''' T0 and P0. It refreshes time-dependent coefficients and any optional moisture-dependent
    ''' capacity and conductivity, builds the right side from mT(Index0), and solves. It returns a
    ''' new array; mT is written only when PCM layers exist.
    ''' </summary>
    Private Function PassoT(ByVal Index As Integer, ByVal Index0 As Integer, ByVal T0() As Double, ByVal P0() As Double) As Double()
        Dim i As Integer
        Dim derP As Double
        ' With computed coefficients, only the two surface entries change each step, because mhe
        ' and mhi vary by row.
        If BcalcRse = 1 Then
            mKt(0, 0) = mhe(Index) + mLambda(1) / mDeltaX(1)
            mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
            mKt(mNx, mNx) = mLambda(mNx) / mDeltaX(mNx) + mhi(Index)
            mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
        End If

        i = 0
        derP = P0(i) / PressSat(T0(i))
        If derP > 1.0# Then derP = 1.0#
        ' Node 0 uses the first material, and node i (1..mNx) uses the material of element i, so
        ' mW covers every node.
        mW(Index, i) = mParete.materiali(0).CarDina.W(derP)
        If mParete.materiali(0).CarDina.TipoUM = 1 Then
            mW(Index, i) *= mParete.materiali(0).Rho
        Else
            mW(Index, i) *= 1000.0#
        End If
        mWmax = Math.Max(mWmax, mW(Index, i))
        For k0 = 1 To mParete.materiali.Count
            Dim matk As ClsMateriale = mParete.materiali(k0 - 1)
            For k = 1 To matk.nX
                i = i + 1
                derP = P0(i) / PressSat(T0(i))
                If derP > 1.0# Then derP = 1.0#
                mW(Index, i) = matk.CarDina.W(derP)
                If matk.CarDina.TipoUM = 1 Then
                    mW(Index, i) *= matk.Rho
                Else
                    mW(Index, i) *= 1000.0#
                End If
                mWmax = Math.Max(mWmax, mW(Index, i))
            Next
        Next

        ' Water heat capacity mW·cw·1000 is added to rho·c. The node value mW(Index, k) is paired
        ' with element k.
        If BcapacW = 1 Then

            mMt(0, 0) = (mRho(1) * mC(1) + mW(Index, 1) * cw * 1000.0#) * mDeltaX(1) / 3.0#
            mMt(0, 1) = (mRho(1) * mC(1) + mW(Index, 1) * cw * 1000.0#) * mDeltaX(1) / 6.0#

            mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
            mMatT(0, 1) = mMt(0, 1) + mDeltaT * mKt(0, 1)
            For k = 1 To mNx - 1
                mMt(k, k) = ((mRho(k) * mC(k) + mW(Index, k) * cw * 1000.0#) * mDeltaX(k) + (mRho(k + 1) * mC(k + 1) + mW(Index, k + 1) * cw * 1000.0#) * mDeltaX(k + 1)) / 3.0#
                mMt(k, k - 1) = (mRho(k) * mC(k) + mW(Index, k) * cw * 1000.0#) * mDeltaX(k) / 6.0#
                mMt(k, k + 1) = (mRho(k + 1) * mC(k + 1) + mW(Index, k + 1) * cw * 1000.0#) * mDeltaX(k + 1) / 6.0#
                mMatT(k, k) = mMt(k, k) + mDeltaT * mKt(k, k)
                mMatT(k, k - 1) = mMt(k, k - 1) + mDeltaT * mKt(k, k - 1)
                mMatT(k, k + 1) = mMt(k, k + 1) + mDeltaT * mKt(k, k + 1)
            Next
            mMt(mNx, mNx) = (mRho(mNx) * mC(mNx) + mW(Index, mNx) * cw * 1000.0#) * mDeltaX(mNx) / 3.0#
            mMt(mNx, mNx - 1) = (mRho(mNx) * mC(mNx) + mW(Index, mNx) * cw * 1000.0#) * mDeltaX(mNx) / 6.0#
            mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
            mMatT(mNx, mNx - 1) = mMt(mNx, mNx - 1) + mDeltaT * mKt(mNx, mNx - 1)

        End If

        If BlambdaVar = 1 Then
            i = 0
            For i0 = 1 To mParete.materiali.Count
                Dim matk As ClsMateriale = mParete.materiali(i0 - 1)

                For k = 1 To matk.nX
                    i = i + 1
                    derP = P0(i) / PressSat(T0(i))
                    If derP > 1.0# Then derP = 1.0#

                    ' A zero LambdaD keeps the material's fixed conductivity; otherwise
                    ' conductivity is evaluated at the node's T0 and humidity ratio.
                    If matk.CarDina.LambdaD = 0.0# Then
                        mLambdaProg(Index, i) = matk.Lambda
                    Else
                        mLambdaProg(Index, i) = matk.CarDina.LambdaProg(T0(i), derP)
                    End If
                    mLambdaProgMax = Math.Max(mLambdaProg(Index, i), mLambdaProgMax)
                Next
            Next

            mLambdaProg(Index, 0) = mLambdaProg(Index, 1)


            mKt(0, 0) = mhe(Index) + mLambdaProg(Index, 1) / mDeltaX(1)
            mKt(0, 1) = -mLambdaProg(Index, 1) / mDeltaX(1)
            mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
            mMatT(0, 1) = mMt(0, 1) + mDeltaT * mKt(0, 1)
            For k = 1 To mNx - 1
                mKt(k, k) = mLambdaProg(Index, k) / mDeltaX(k) + mLambdaProg(Index, k + 1) / mDeltaX(k + 1)
                mKt(k, k - 1) = -mLambdaProg(Index, k) / mDeltaX(k)
                mKt(k, k + 1) = -mLambdaProg(Index, k + 1) / mDeltaX(k + 1)
                mMatT(k, k) = mMt(k, k) + mDeltaT * mKt(k, k)
                mMatT(k, k - 1) = mMt(k, k - 1) + mDeltaT * mKt(k, k - 1)
                mMatT(k, k + 1) = mMt(k, k + 1) + mDeltaT * mKt(k, k + 1)
            Next
            mKt(mNx, mNx) = mLambdaProg(Index, mNx) / mDeltaX(mNx) + mhi(Index)
            mKt(mNx, mNx - 1) = -mLambdaProg(Index, mNx) / mDeltaX(mNx)
            mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
            mMatT(mNx, mNx - 1) = mMt(mNx, mNx - 1) + mDeltaT * mKt(mNx, mNx - 1)
        End If

        mBt(0, 0) = mBt(1, 0)
        mBt(1, 0) = mhe(Index) * mTe(Index)
        If mBrad = 1 Then
            mBt(1, 0) += mParete.SupEst.Alpha * mRad(Index)
        End If
        If BPhiSky = 1 Then
            mBt(1, 0) -= mPhiSky(Index)
        End If

        mBt(0, mNx) = mBt(1, mNx)
        mBt(1, mNx) = mhi(Index) * mTi(Index)
        Dim T2, B1 As Double()
        ReDim T2(mNx), B1(mNx)
        For k = 0 To mNx
            T2(k) = mT(Index0, k)
        Next
        ' PCM capacities are refreshed from the previous row before mMt multiplies the old
        ' profile.
        If IDpcm > 0 Then
            ScriviMatPcm(Index0)
        End If
        ProdMatVett(mMt, T2, B1)
        ' The latent term adds mDeltaT·hwe·(mKp·P0 − boundary loads). mKp is the one left by the
        ' last PassoP call, or by ImpostaMatrP on the first pass.
        If BcalLat = 1 Then
            Dim vP((mNx)), v((mNx)) As Double
            For kk = 0 To mNx
                vP(kk) = hwe * P0(kk)
            Next
            ProdMatVett(mKp, vP, v)
            For kk = 0 To mNx
                B1(kk) += mDeltaT * v(kk)
            Next
            B1(0) -= mDeltaT * hwe * mBp(1, 0)
            B1(mNx) -= mDeltaT * hwe * mBp(1, mNx)
        End If


        B1(0) += mDeltaT * mBt(1, 0)
        B1(mNx) += mDeltaT * mBt(1, mNx)

        Ris(mMatT, B1, T2)
        ' With PCM, the solve above gives a first result, and PassoPCM then iterates the
        ' capacities and overwrites mT(Index). That row is returned instead.
        If IDpcm > 0 Then
            PassoPCM(Index)
            For k = 0 To mNx
                T2(k) = mT(Index, k)
            Next
        End If

        Return T2
    End Function
    ''' <summary>
    ''' Repeats the PCM capacity update and the solve until the largest change at any node is below
    ''' 0.01, writing each pass straight into mT(Index). It reads row Index − 1, or row mNt when
    ''' Index is 0.
    ''' </summary>
    Private Sub PassoPCM(ByVal Index As Integer)
        Dim er As Double
        Dim erOut As Double = 10.0#
        Dim erIn As Double = 0.01
        Dim T0((mNx)), T2(mNx), B(mNx) As Double

        ' The starting error of 10 forces at least one pass. The first comparison is against
        ' whatever mT(Index) held before.
        While erOut > erIn
            ScriviMatPcm(Index)

            For k = 0 To mNx
                T0(k) = mT(If(Index = 0, mNt, Index - 1), k)
            Next
            ' The right side here uses mMt and the two current boundary entries of mBt only.
            ProdMatVett(mMt, T0, B)
            B(0) += mDeltaT * mBt(1, 0)
            B(mNx) += mDeltaT * mBt(1, mNx)
            Ris(mMatT, B, T0)
            For k = 0 To mNx
                T2(k) = T0(k)
            Next
            erOut = 0.0#
            For k = 0 To mNx
                If erOut < Math.Abs(mT(Index, k) - T2(k)) Then erOut = Math.Abs(mT(Index, k) - T2(k))
                mT(Index, k) = T2(k)
            Next


        End While
    End Sub

    Private Sub CalcClat()
    End Sub
    ''' <summary>
    ''' Dense matrix-vector product for the length of vett. ris must be at least that long and is
    ''' overwritten.
    ''' </summary>
    Private Sub ProdMatVett(ByRef mat(,) As Double, ByRef vett() As Double, ByRef ris() As Double)
        Dim n As Integer = vett.Length
        For i = 0 To n - 1
            ris(i) = 0.0#
            For j = 0 To n - 1
                ris(i) += mat(i, j) * vett(j)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Derives fluxes for every row and column from the stored temperatures. It also derives the
    ''' equivalent transmittance of each flux over Ti − Te and the temperature and flux extremes,
    ''' then totals energy over the whole period.
    ''' </summary>
    Private Sub CalcFlusso()
        mTmax = -10000.0#
        mTmin = 10000.0#
        mPhiMin = 10000.0#
        mPhiMax = -10000.0#
        For i = 0 To mNt

            ' The outer flux is convection toward the surface, plus absorbed radiation and minus
            ' sky loss, matching the boundary load used in the solve.
            mFlusso(i, 0) = mhe(i) * (mTe(i) - mT(i, 0))
            If mBrad = 1 Then mFlusso(i, 0) += mParete.SupEst.Alpha * mRad(i)
            If BPhiSky = 1 Then
                mFlusso(i, 0) -= mPhiSky(i)
            End If

            mTmin = Math.Min(mT(i, 0), mTmin)
            mTmax = Math.Max(mT(i, 0), mTmax)
            mPhiMin = Math.Min(mFlusso(i, 0), mPhiMin)
            mPhiMax = Math.Max(mFlusso(i, 0), mPhiMax)
            For k = 1 To mNx
                ' Element flux is −λ·ΔT/dx, positive when temperature falls from node k−1 to node
                ' k.
                mFlusso(i, k) = -mLambda(k) * (mT(i, k) - mT(i, k - 1)) / mDeltaX(k)
                mTmin = Math.Min(mT(i, k), mTmin)
                mTmax = Math.Max(mT(i, k), mTmax)
                mPhiMin = Math.Min(mFlusso(i, k), mPhiMin)
                mPhiMax = Math.Max(mFlusso(i, k), mPhiMax)

            Next
            ' The inner flux is −mhi·(Ti − Tsi), positive when the surface is warmer than the
            ' room. Heat moving toward the room counts as positive, as in the other columns.
            mFlusso(i, mNx + 1) = -mhi(i) * (mTi(i) - mT(i, mNx))
            For k = 0 To mNx + 1
                If mTi(i) = mTe(i) Then
                    mUc(i, k) = 0.0#
                Else
                    ' For example, Ti = 20, Te = 0 and flux −10 give −(−10)/20 = 0.5. When Ti
                    ' equals Te, the value is set to 0 to avoid dividing by zero.
                    mUc(i, k) = -(mFlusso(i, k) / (mTi(i) - mTe(i)))
                End If
            Next

            mPhiMin = Math.Min(mFlusso(i, Nx + 1), mPhiMin)
            mPhiMax = Math.Max(mFlusso(i, Nx + 1), mPhiMax)
        Next
        CalcEnergia(0, mNt)
    End Sub
    ''' <summary>
    ''' Sums mDeltaT·flux/1000 at the outer and inner surfaces over rows Iini..iFin, with separate
    ''' totals for positive and negative values. It averages the positive transmittances per column.
    ''' mUm is added to, not reset; Calcola clears it by ReDim before each run.
    ''' </summary>
    Public Sub CalcEnergia(ByVal Iini As Integer, iFin As Integer)
        mQeIn = 0.0#
        mQiIn = 0.0#
        mQeOut = 0.0#
        mQiOut = 0.0#
        mQe = 0.0#
        mQi = 0.0#
        ' mUmin starts at 0, so it stays at 0 unless some transmittance is negative.
        mUmax = 0.0#
        mUmin = 0.0#
        Dim Conta((mNx + 1)) As Integer
        For i = Iini To iFin
            If mFlusso(i, 0) > 0.0# Then
                mQeIn += mDeltaT * mFlusso(i, 0) / 1000.0#
            Else
                mQeOut += mDeltaT * mFlusso(i, 0) / 1000.0#
            End If
            mQe += mDeltaT * mFlusso(i, 0) / 1000.0#
            If mFlusso(i, mNx + 1) > 0.0# Then
                mQiIn += mDeltaT * mFlusso(i, mNx + 1) / 1000.0#
            Else
                mQiOut += mDeltaT * mFlusso(i, mNx + 1) / 1000.0#
            End If
            mQi += mDeltaT * mFlusso(i, mNx + 1) / 1000.0#

            For p As Integer = 0 To mNx + 1
                mUmin = Math.Min(mUmin, mUc(i, p))
                If mUc(i, p) > 0.0# Then
                    mUmax = Math.Max(mUc(i, p), mUmax)
                    mUm(p) += mUc(i, p)
                    Conta(p) += 1
                End If
            Next
        Next
        For p As Integer = 0 To mNx + 1
            If Conta(p) > 0 Then mUm(p) /= Conta(p)
        Next


    End Sub
    Private Sub CalcCapac()
    End Sub
    Private Sub CalcDelta()
    End Sub
    Public Property Alpha As Double
        Get
            Alpha = mParete.SupEst.Alpha
        End Get
        Set(value As Double)
            mParete.SupEst.Alpha = value
        End Set
    End Property
    Public Property Brad As Byte
        Get
            Brad = mBrad
        End Get
        Set(value As Byte)
            mBrad = value
        End Set
    End Property
    Public Property BTskyMis As Byte
        Get
            BTskyMis = mParete.CondEsterne.BTskyMis
        End Get
        Set(value As Byte)
            mParete.CondEsterne.BTskyMis = value
        End Set
    End Property
    Public Property BVventOra As Byte
        Get
            BVventOra = mParete.CondEsterne.BVventOra
        End Get
        Set(value As Byte)
            mParete.CondEsterne.BVventOra = value
        End Set
    End Property
    Public Property Vvent As Double
        Get
            Vvent = mParete.CondEsterne.Vvent
        End Get
        Set(value As Double)
            mParete.CondEsterne.Vvent = value
        End Set
    End Property

    Public Property Eps As Double
        Get
            Eps = mParete.SupEst.Eps
        End Get
        Set(value As Double)
            mParete.SupEst.Eps = value
        End Set
    End Property
    Public Property EpsI As Double
        Get
            EpsI = mEpsI
        End Get
        Set(value As Double)
            mEpsI = value
        End Set
    End Property



    Public Property Rse As Double
        Get
            Rse = mParete.Rse
        End Get
        Set(value As Double)
            mParete.Rse = value
        End Set
    End Property
    Public Property Rsi As Double
        Get
            Rsi = mParete.Rsi
        End Get
        Set(value As Double)
            mParete.Rsi = value
        End Set
    End Property
    Public ReadOnly Property RseM() As Double
        Get
            RseM = mRseM
        End Get

    End Property
    Public ReadOnly Property RsiM() As Double
        Get
            RsiM = mRsiM
        End Get

    End Property
    Public Property Tsky As Double
        Get
            Tsky = mParete.CondEsterne.Tsky
        End Get
        Set(value As Double)
            mParete.CondEsterne.Tsky = value
        End Set
    End Property
    Public Property TsetH As Double
        Get
            TsetH = mTsetH
        End Get
        Set(value As Double)
            mTsetH = value
        End Set
    End Property
    Public Property TsetC As Double
        Get
            TsetC = mTsetC
        End Get
        Set(value As Double)
            mTsetC = value
        End Set
    End Property
    ''' <summary>
    ''' Returns 2 when user-defined climate is selected, and the yearly-climate flag otherwise. The
    ''' flag is read as 0 for the daily cycle and 1 for hourly years.
    ''' </summary>
    Public ReadOnly Property TipoClima As Byte
        Get
            If mParete.CondEsterne.BclimaUte = 1 Then
                Return 2
            Else
                Return mParete.CondEsterne.BclimaAnno
            End If
        End Get
    End Property
    Public Property BcalcRse As Byte
        Get
            BcalcRse = mParete.CondEsterne.BcalcRse
        End Get
        Set(value As Byte)
            mParete.CondEsterne.BcalcRse = value
        End Set
    End Property

    Public Property BPhiSky As Byte
        Get
            BPhiSky = mParete.CondEsterne.BPhiSky
        End Get
        Set(value As Byte)
            mParete.CondEsterne.BPhiSky = value
        End Set
    End Property

    Public ReadOnly Property PhiMin As Double
        Get
            PhiMin = mPhiMin
        End Get
    End Property
    Public ReadOnly Property PhiMax As Double
        Get
            PhiMax = mPhiMax
        End Get
    End Property
    Public ReadOnly Property Tmin As Double
        Get
            Tmin = mTmin
        End Get
    End Property
    Public ReadOnly Property Tmax As Double
        Get
            Tmax = mTmax
        End Get
    End Property
    Public ReadOnly Property Pmin As Double
        Get
            Pmin = mPmin
        End Get
    End Property
    Public ReadOnly Property Pmax As Double
        Get
            Pmax = mPmax
        End Get
    End Property
    Public ReadOnly Property PsatMax As Double
        Get
            PsatMax = mPsatMax
        End Get
    End Property
    Public ReadOnly Property Niter As Integer
        Get
            Niter = mNiter
        End Get
    End Property
    Public ReadOnly Property Nini As Integer
        Get
            Nini = mNini
        End Get
    End Property
    ''' <summary>
    ''' In hourly mode, changing the year count also resets mNt to 8760 per year.
    ''' </summary>
    Public Property Nanni As Integer
        Get
            Nanni = mNanni
        End Get
        Set(value As Integer)
            mNanni = value
            If TipoClima = 1 Then
                mNt = (mNanni * 8760)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting the start date moves the start row to 24 hours before that date's hour number.
    ''' </summary>
    Public Property DataIni As Date
        Get
            DataIni = mDataIni
        End Get
        Set(value As Date)
            mDataIni = value
            mNini = DataToOra(mDataIni) - 24
        End Set
    End Property
    ''' <summary>
    ''' Default indexer over mFlusso, by time row then column 0..mNx+1.
    ''' </summary>
    Default Public ReadOnly Property Flusso(ByVal indT As Integer, indX As Integer) As Double
        Get
            Flusso = mFlusso(indT, indX)
        End Get
    End Property
    Public ReadOnly Property DeltaX(ByVal Index As Integer) As Double
        Get
            DeltaX = mDeltaX(Index)
        End Get
    End Property
    ''' <summary>
    ''' The new step length applies at once only when TipoClima is 2; otherwise it is stored for
    ''' later.
    ''' </summary>
    Public Property DeltaTute As Double
        Get
            DeltaTute = mDeltaTute
        End Get
        Set(value As Double)
            mDeltaTute = value
            If TipoClima = 2 Then mDeltaT = mDeltaTute
        End Set
    End Property
    Public ReadOnly Property DeltaT As Double
        Get
            DeltaT = mDeltaT
        End Get
    End Property
    Public ReadOnly Property T(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mT(Index1, Index2)
        End Get
    End Property
    Public ReadOnly Property P(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mP(Index1, Index2)
        End Get
    End Property
    ''' <summary>
    ''' Relative humidity in percent: pressure over PressSat of the same node's temperature.
    ''' </summary>
    Public ReadOnly Property UR(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return 100.0# * mP(Index1, Index2) / PressSat(mT(Index1, Index2))
        End Get
    End Property
    Public ReadOnly Property W(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mW(Index1, Index2)
        End Get
    End Property
    Public ReadOnly Property Wmax As Double
        Get
            Return mWmax

        End Get
    End Property
    Public ReadOnly Property G(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mG(Index1, Index2)
        End Get
    End Property
    Public ReadOnly Property Ma(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mMa(Index1, Index2)
        End Get
    End Property
    Public ReadOnly Property LambdaProg(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mLambdaProg(Index1, Index2)
        End Get
    End Property
    Public ReadOnly Property LambdaProgMax As Double
        Get
            Return mLambdaProgMax
        End Get
    End Property

    Public ReadOnly Property MaMax As Double
        Get
            Return mMaMax
        End Get
    End Property
    Public ReadOnly Property Te(ByVal Index As Integer) As Double
        Get
            Return mTe(Index)
        End Get
    End Property
    Public ReadOnly Property Ti(ByVal Index As Integer) As Double
        Get
            Return mTi(Index)
        End Get
    End Property
    ''' <summary>
    ''' Outer-surface temperature is node 0 of the row, and the inner-surface temperature Tsi is
    ''' node mNx.
    ''' </summary>
    Public ReadOnly Property Tse(ByVal Index As Integer) As Double
        Get
            Return mT(Index, 0)
        End Get
    End Property
    Public ReadOnly Property Tsi(ByVal Index As Integer) As Double
        Get
            Return mT(Index, mNx)
        End Get
    End Property
    Public Property Nx As Integer
        Get
            Nx = mNx
        End Get
        Set(value As Integer)
            mNx = value
        End Set
    End Property
    Public ReadOnly Property Nt As Integer
        Get
            Nt = mNt
        End Get
    End Property
    Public ReadOnly Property QeIn As Double
        Get
            QeIn = mQeIn

        End Get
    End Property
    Public ReadOnly Property QiIn As Double
        Get
            QiIn = mQiIn
        End Get
    End Property
    Public ReadOnly Property QeOut As Double
        Get
            QeOut = mQeOut
        End Get
    End Property
    Public ReadOnly Property QiOut As Double
        Get
            QiOut = mQiOut
        End Get
    End Property
    Public ReadOnly Property Qe As Double
        Get
            Qe = mQe
        End Get
    End Property
    Public ReadOnly Property Qi As Double
        Get
            Qi = mQi
        End Get
    End Property
    Public ReadOnly Property Uc(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
        Get
            Return mUc(Index1, Index2)

        End Get

    End Property
    Public ReadOnly Property Um(ByVal Index As Integer) As Double
        Get
            Return mUm(Index)
        End Get
    End Property
    ''' <summary>
    ''' The reported extremes are clamped to the range −10..10.
    ''' </summary>
    Public ReadOnly Property Umax As Double
        Get
            Return Math.Min(mUmax, 10.0#)
        End Get
    End Property
    Public ReadOnly Property Umin As Double
        Get
            Return Math.Max(mUmin, -10.0#)
        End Get
    End Property
    Public ReadOnly Property Parete As ClsParetePan
        Get
            Return mParete

        End Get

    End Property
End Class
