' Simulates coupled heat and vapour transport through a layered wall, step by step, using
' one-dimensional linear finite elements and an implicit time step. Calcola drives the run. It
' meshes the layers, fills the exterior and interior boundary series, builds the thermal and
' vapour matrices and sets the starting state. It then advances step by step, iterating CalcW,
' PassoP and PassoT at each step until temperature and pressure settle, and finally derives fluxes
' and energy totals. Results are kept in arrays indexed (step, node) that the private methods
' share. The indexed read-only properties return entries of those arrays, so they hold meaningful
' values only after Calcola has run. The matrices are tridiagonal but stored dense and solved by
' the Cholesky routine RisSLsimm.
Imports it.zenvozo.base

Public Class ClsElFinDina
	''' <summary>
	''' Thermal system pieces, each (mNx+1)×(mNx+1). mKt holds conductances, mMt the heat-capacity
	''' matrix and mMatT = mMt + mDeltaT·mKt. mBt keeps the current step's surface loads in row 1
	''' and the previous step's in row 0.
	''' </summary>
	Private mKt(,) As Double
	Private mMt(,) As Double
	Private mBt(,) As Double
	Private mMatT(,) As Double
	''' <summary>
	''' Vapour counterparts of the thermal pieces: mKp permeances, mKw liquid-transport terms, mMp
	''' moisture storage and mMatP the system matrix. mBp uses the same two-row layout as mBt.
	''' </summary>
	Private mKp(,) As Double
	Private mKw(,) As Double
	Private mMp(,) As Double
	Private mBp(,) As Double
	Private mMatP(,) As Double
	''' <summary>
	''' Exterior and interior air temperature series, one entry per step 0..mNt.
	''' </summary>
	Private mTe() As Double
	Private mTi() As Double
	''' <summary>
	''' Node temperatures indexed (step, node). Node 0 is the exterior surface and node mNx the
	''' interior surface.
	''' </summary>
	Private mT(,) As Double
	Private mTime() As Double
	''' <summary>
	''' Element thicknesses indexed 1..mNx, where element K lies between nodes K−1 and K; entry 0 is
	''' never written.
	''' </summary>
	Private mDeltaX() As Double
	''' <summary>
	''' Step length used by both solvers. It is 3600 unless user-series mode takes mDeltaTute
	''' instead.
	''' </summary>
	Private mDeltaT As Double = 3600
	Private mDeltaTute As Double = 3600
	''' <summary>
	''' Holds the requested element count before ImpostaX, and afterwards the actual count, which
	''' can differ from the request.
	''' </summary>
	Private mNx As Integer = 40
	''' <summary>
	''' Last step index. Arrays sized with mNt therefore have mNt+1 rows.
	''' </summary>
	Private mNt As Integer = 24
	''' <summary>
	''' Conductivity indexed (step, element). Row 0 holds the base values from ImpostaX; other rows
	''' are written only when AggKt recomputes them.
	''' </summary>
	Private mLambda(,) As Double
	Private mRho() As Double
	Private mC() As Double
	Private mLambdaMax As Double
	''' <summary>
	''' IDpcm is the ID of the last PCM layer met, or 0, and is used only as an on/off test. pcm(K)
	''' holds the 1-based layer index owning element K, or 0.
	''' </summary>
	Private IDpcm As Integer
	Private pcm() As Integer
	''' <summary>
	''' Per-step interior and exterior surface coefficients. mRseM and mRsiM hold their mean
	''' reciprocals.
	''' </summary>
	Private mhi() As Double
	Private mhe() As Double
	Private mRseM As Double
	Private mRsiM As Double
	Private mEpsI As Double = 0.9
	''' <summary>
	''' Heat flux indexed (step, interface): 0 is the exterior surface, 1..mNx are the elements and
	''' mNx+1 is the interior surface.
	''' </summary>
	Private mFlusso(,) As Double
	Private mQi As Double
	Private mQe As Double
	Private mQiIn As Double
	Private mQiOut As Double
	Private mQeIn As Double
	Private mQeOut As Double
	Private mTmax As Double
	Private mTmin As Double
	Private mPhiMax As Double
	Private mPhiMin As Double
	Private mNiter As Integer
	''' <summary>
	''' First simulated step. Calcola steps from mNini+1 to mNt, then computes step 0, then
	''' 1..mNini−1, wrapping around the series.
	''' </summary>
	Private mNini As Integer
	Private mDataIni As Date = New Date(2015, 10, 1)
	Private mNanni As Integer = 1
	Private mParete As ClsParetePan
	Private mTsetH As Double = 20
	Private mTsetC As Double = 26
	Private mBrad As Byte = 0
	Private mRad() As Double
	Private mPhiSky() As Double
	''' <summary>
	''' Per-step, per-interface ratio of flux to the interior–exterior temperature difference, plus
	''' its per-interface average.
	''' </summary>
	Private mUc(,) As Double
	Private mUm() As Double
	Private mUmax As Double
	Private mUmin As Double
	'VARIABILI PER IL TRATTAMENTO DELL'UMIDITà
	Private mP(,) As Double
	''' <summary>
	''' Exterior and interior vapour pressure series, one entry per step.
	''' </summary>
	Private mPe() As Double
	Private mPi() As Double
	''' <summary>
	''' Per-element vapour resistance factor; zero inputs become 1 in ImpostaX.
	''' </summary>
	Private mMu() As Double
	''' <summary>
	''' Per-node slope of water content against relative humidity, in the same scaled units as mW.
	''' </summary>
	Private mDWphi() As Double
	''' <summary>
	''' Water content indexed (step, node), set by CalcW.
	''' </summary>
	Private mW(,) As Double
	''' <summary>
	''' Per-node liquid-transport coefficients; AggKpw picks one of them according to whether water
	''' content rose or fell.
	''' </summary>
	Private mDws() As Double
	Private mDww() As Double
	Private mWmax As Double
	''' <summary>
	''' Exterior vapour exchange coefficient per step, and a single interior coefficient.
	''' </summary>
	Private mhpe() As Double
	Private mhpi As Double
	Private mPmax As Double
	Private mPmin As Double
	Private mPsatMax As Double
	''' <summary>
	''' mG is the net vapour inflow at saturated nodes and mMa the accumulated condensate, both
	''' indexed (step, node); mMaMax is the largest mMa seen.
	''' </summary>
	Private mG(,) As Double
	Private mMa(,) As Double
	Private mMaMax As Double


	''' <summary>
	''' Byte switches, where 1 enables: water heat capacity in mMt, the latent term in PassoT,
	''' liquid transport in mKw, and variable conductivity. Calcola checks Bannulla between steps
	''' and stops when it is set.
	''' </summary>
	Public BcapacW As Byte
	Public BcalLat As Byte
	Public Bcapill As Byte
	Public BlambdaVar As Byte
	Public Bannulla As Boolean = False
	''' <summary>
	''' Search state for the table lookup in ScriviMatPcm. It persists across nodes and calls, so
	''' each search resumes from the last bracket.
	''' </summary>
	Private Tcp1 As Double
	Private indTcp As Integer
	''' <summary>
	''' Stores the wall and sets the step count and start step from the climate mode. Mode 0 uses 24
	''' steps from 0. Mode 1 uses mNanni·8760 steps from a date-derived hour. Mode 2 uses the length
	''' of the user series. The setters of Nanni, DataIni and DeltaTute redo parts of this later.
	''' </summary>
	Sub New(ByRef par As ClsParetePan)

		mParete = par
		Select Case TipoClima
			Case 0
				mNt = 24
				mNini = 0
			Case 1
				mNt = 8760 * mNanni
				mNini = DataToOra(mDataIni) - 24 'la prima ora è il dicembre dell'anno precedente
			Case 2
				mNt = mParete.CondEsterne.NrStepUte
				' A zero mDeltaTute keeps the default step of 3600.
				If mDeltaTute <> 0 Then
					mDeltaT = mDeltaTute
				End If
				mNini = 0
		End Select

	End Sub


	''' <summary>
	''' Updates the vapour coefficients that depend on the current state. With hourly wind it
	''' refreshes the exterior diagonal of mKp; with Bcapill it rebuilds mKw from mDws/mDww at the
	''' current water content. CalcW must already have run for step Index so that mW and mDWphi are
	''' current. Index0 is the previous step, used to tell wetting from drying.
	''' </summary>
	Private Sub AggKpw(ByVal Index As Integer, ByVal Index0 As Integer, ByVal T0() As Double, ByVal P0() As Double)

		'AGGIUNGE AL TERMINE NOTO, SE LE PROPRIETA' SONO DIPENDENTI DALLO STATO PRECEDENTE, I TERMINI DI PHI CAPILLARE
		Dim TdewSat As Double
		Dim ind As Integer
		Dim PhiW As Double
		Dim DDW As Double
		Dim K As Integer
		If BVventOra = 1 Then
			' Only this diagonal entry changes with the hourly coefficient; the rest of mKp stays
			' as ImpostaMatrP built it.
			mKp(0, 0) = mhpe(Index) + deltaAria / (mMu(1) * mDeltaX(1))
		End If
		If Bcapill = 1 Then
			'RICALCOLA I TERMINI DI WS E WW
			ind = 0
			For K = 0 To mParete.materiali.Count - 1
				With mParete.materiali(K)
					If .CarDina.Bdina = 2 Then
						For i As Integer = 1 To .nX
							ind += 1
							TdewSat = T0(ind)
							PhiW = P0(ind) / PressSat(TdewSat)
							' Coefficients are read from the layer's tables at this step's water
							' content.
							mDws(ind) = .CarDina.Dws.V(mW(Index, ind))
							mDww(ind) = .CarDina.Dww.V(mW(Index, ind))
						Next
					Else
						For i As Integer = 1 To .nX
							ind += 1
							' Layers without measured curves contribute zero, so they add nothing
							' to mKw.
							mDws(ind) = 0.0
							mDww(ind) = 0.0
						Next
					End If
				End With
			Next

			' TERMINI CONVETTIVI. SONO QUELLI DEL TIPO r*k(W) perchè il vapore si comporta come un gas.
			' MENTRE PER IL CALORE SI USA W I.E. R*W.
			If mW(Index, 1) = mW(Index0, 1) Then
				DDW = 0
			ElseIf mW(Index, 1) > mW(Index0, 1) Then 'evaporazione
				DDW = mDws(1)
			Else
				DDW = mDww(1)
			End If
			mKw(0, 0) = DDW * mDWphi(1) / (PressSat(T0(1)) * mDeltaX(1))
			mKw(0, 1) = -DDW * mDWphi(1) / (PressSat(T0(1)) * mDeltaX(1))
			' Row K couples element K on the left (DDW) with element K+1 on the right (PhiW,
			' reused as a coefficient). Both off-diagonals of a pair use the same node's values,
			' so mKw stays symmetric as RisSLsimm needs.
			For K = 1 To mNx - 1
				If mW(Index, K) = mW(Index0, K) Then
					DDW = 0
				ElseIf mW(Index, K) > mW(Index0, K) Then
					DDW = mDws(K)
				Else
					DDW = mDww(K)
				End If
				If mW(Index, K + 1) = mW(Index0, K + 1) Then
					PhiW = 0
				ElseIf mW(Index, K + 1) > mW(Index0, K + 1) Then
					PhiW = mDws(K + 1) 'evaporazione
				Else
					PhiW = mDww(K + 1)
				End If
				mKw(K, K) = DDW * mDWphi(K) / (PressSat(T0(K)) * mDeltaX(K)) + PhiW * mDWphi(K + 1) / (PressSat(T0(K + 1)) * mDeltaX(K + 1))
				mKw(K, K - 1) = -DDW * mDWphi(K) / (PressSat(T0(K)) * mDeltaX(K))
				mKw(K, K + 1) = -PhiW * mDWphi(K + 1) / (PressSat(T0(K + 1)) * mDeltaX(K + 1))
			Next
			'CONDIZIONE AL BORDO
			If mW(Index, mNx) = mW(Index0, mNx) Then
				DDW = 0
			ElseIf mW(Index, mNx) > mW(Index0, mNx) Then
				DDW = mDws(mNx)
			Else
				DDW = mDww(mNx)
			End If
			mKw(mNx, mNx) = DDW * mDWphi(mNx) / (PressSat(T0(mNx)) * mDeltaX(mNx))
			mKw(mNx, mNx - 1) = -DDW * mDWphi(mNx) / (PressSat(T0(mNx)) * mDeltaX(mNx))

		End If
	End Sub
	''' <summary>
	''' Rebuilds the moisture-storage matrix mMp from the current slopes and node temperatures,
	''' using the 1/3–1/6 pattern of the heat-capacity matrix. It then forms mMatP = mMp +
	''' mDeltaT·(mKp plus mKw when enabled). It must follow CalcW, which fills mDWphi, and AggKpw.
	''' </summary>
	Private Sub AggMatP(ByVal Index As Integer, ByVal T0() As Double)
		'AGGIUNGE AI TERMINI NOTI DELLA POTENZIALE IL TERMINE DI FLUSSO DOVUTO ALLA VARIAZIONE DI UMIDITà

		mMp(0, 0) = mDWphi(1) * mDeltaX(1) / (3 * PressSat(T0(1)))
		mMp(0, 1) = mDWphi(1) * mDeltaX(1) / (6 * PressSat(T0(1)))
		For KpX As Integer = 1 To mNx - 1
			mMp(KpX, KpX) = mDWphi(KpX) * mDeltaX(KpX) / (3 * PressSat(T0(KpX))) + mDWphi(KpX + 1) * mDeltaX(KpX + 1) / (3 * PressSat(T0(KpX + 1)))
			mMp(KpX, KpX - 1) = mDWphi(KpX) * mDeltaX(KpX) / (6 * PressSat(T0(KpX)))
			mMp(KpX, KpX + 1) = mDWphi(KpX + 1) * mDeltaX(KpX + 1) / (6 * PressSat(T0(KpX + 1)))
		Next
		mMp(mNx, mNx) = mDWphi(mNx) * mDeltaX(mNx) / (3 * PressSat(T0(mNx)))
		mMp(mNx, mNx - 1) = mDWphi(mNx) * mDeltaX(mNx) / (6 * PressSat(T0(mNx)))


		' mKw is added only in this branch, the one taken when Bcapill is 1.
		If Bcapill = 1 Then
			mMatP(0, 0) = mMp(0, 0) + mDeltaT * (mKp(0, 0) + mKw(0, 0))
			mMatP(0, 1) = mMp(0, 1) + mDeltaT * (mKp(0, 1) + mKw(0, 1))
			For KpX As Integer = 1 To mNx - 1
				mMatP(KpX, KpX) = mMp(KpX, KpX) + mDeltaT * (mKp(KpX, KpX) + mKw(KpX, KpX))
				mMatP(KpX, KpX - 1) = mMp(KpX, KpX - 1) + mDeltaT * (mKp(KpX, KpX - 1) + mKw(KpX, KpX - 1))
				mMatP(KpX, KpX + 1) = mMp(KpX, KpX + 1) + mDeltaT * (mKp(KpX, KpX + 1) + mKw(KpX, KpX + 1))
			Next
			mMatP(mNx, mNx) = mMp(mNx, mNx) + mDeltaT * (mKp(mNx, mNx) + mKw(mNx, mNx))
			mMatP(mNx, mNx - 1) = mMp(mNx, mNx - 1) + mDeltaT * (mKp(mNx, mNx - 1) + mKw(mNx, mNx - 1))
		Else


			mMatP(0, 0) = mMp(0, 0) + mDeltaT * mKp(0, 0)
			mMatP(0, 1) = mMp(0, 1) + mDeltaT * mKp(0, 1)
			For KpX As Integer = 1 To mNx - 1
				mMatP(KpX, KpX) = mMp(KpX, KpX) + mDeltaT * mKp(KpX, KpX)
				mMatP(KpX, KpX - 1) = mMp(KpX, KpX - 1) + mDeltaT * mKp(KpX, KpX - 1)
				mMatP(KpX, KpX + 1) = mMp(KpX, KpX + 1) + mDeltaT * mKp(KpX, KpX + 1)
			Next
			mMatP(mNx, mNx) = mMp(mNx, mNx) + mDeltaT * mKp(mNx, mNx)
			mMatP(mNx, mNx - 1) = mMp(mNx, mNx - 1) + mDeltaT * mKp(mNx, mNx - 1)
		End If
	End Sub

	''' <summary>
	''' Performs one implicit vapour step from step Index0 to Index. It refreshes coefficients and
	''' surface loads, solves (mMp + dt·K)·P1 = mMp·P(Index0) + dt·B, then clamps the result to
	''' saturation. It returns the new pressures without storing them; Calcola copies them into mP
	''' once the coupling loop stops.
	''' </summary>
	Private Function PassoP(ByVal Index As Integer, ByVal Index0 As Integer, ByVal T0() As Double, ByVal P0() As Double) As Double()


		'AGGIUNGE AL TERMINE NOTO IL TERMINE DI FLUSSO DOVUTO ALLA VARIAZIONE DI UMIDITà, SE PRESENTE
		If (BVventOra + Bcapill) > 0 Then
			AggKpw(Index, Index0, T0, P0)
		End If


		' CALCOLA LA MATRICE MT PER IL PASSO TEMPORALE CONSIDERATO

		AggMatP(Index, T0)

		' CALCOLA LE CONDIZIONI AL CONTORNO TEMPORALI
		CondContP(Index)
		'CALCOLA IL SISTEMA IN KP, RISOLVE E RISCRIVE IL VETTORE Theta IN Te1
		Dim PhiN(mNx) As Double
		Dim PwT(mNx) As Double
		' The right-hand side uses the stored row mP(Index0), not the P0 iterate. P0 feeds only
		' the coefficient updates.
		For m As Integer = 0 To mNx
			PhiN(m) = mP(Index0, m)
		Next
		PwT = ProdMatVett(mMp, PhiN)
		' Only the two surface nodes carry external loads, because interior rows of mBp are zero.
		PwT(0) += mDeltaT * mBp(1, 0)
		PwT(mNx) += mDeltaT * mBp(1, mNx)

		PhiN = RisSLsimm(mMatP, PwT)
		' Nodes that held condensate at the previous step are pinned to PressSat of their
		' temperature; elsewhere the pressure is capped there. For example, a solved 2100 where
		' PressSat is 2000 becomes 2000. CalcCondensa later relies on this exact equality to
		' detect saturated nodes.
		For KpX As Integer = 0 To mNx
			If mMa(Index0, KpX) > 0 Then
				PhiN(KpX) = PressSat(T0(KpX))
			Else
				PhiN(KpX) = Math.Min(PhiN(KpX), PressSat(T0(KpX)))
			End If

		Next
		Return PhiN
	End Function

	''' <summary>
	''' At nodes whose pressure exactly equals PressSat, computes mG as the net vapour inflow from
	''' both sides, where a surface node's outer side is the exchange with the air. It adds
	''' mG·mDeltaT·1000 to the condensate held at Index0 and updates mMaMax. Unsaturated nodes are
	''' not written and keep whatever their row already holds.
	''' </summary>
	Private Sub CalcCondensa(ByVal Index As Integer, ByVal Index0 As Integer)
		If mP(Index, 0) = PressSat(mT(Index, 0)) Then
			' Example: an inflow of 2e-8 from node 1 and a loss of 5e-9 to the outside air give mG
			' = 1.5e-8. With mDeltaT = 3600 the added amount is 1.5e-8·3600·1000 = 0.054.
			mG(Index, 0) = deltaAria * (mP(Index, 1) - mP(Index, 0)) / (mMu(1) * mDeltaX(1)) - mhpe(Index) * (mP(Index, 0) - mPe(Index))
			mMa(Index, 0) = mMa(Index0, 0) + mG(Index, 0) * mDeltaT * 1000
			' A net outflow can at most empty the store, so negative totals are reset to 0.
			If mMa(Index, 0) < 0.0 Then
				mMa(Index, 0) = 0.0
			End If
			mMaMax = Math.Max(mMa(Index, 0), mMaMax)
		End If
		For K As Integer = 1 To mNx - 1
			If mP(Index, K) = PressSat(mT(Index, K)) Then
				mG(Index, K) = deltaAria * ((mP(Index, K + 1) - mP(Index, K)) / (mMu(K + 1) * mDeltaX(K + 1)) - (mP(Index, K) - mP(Index, K - 1)) / (mMu(K) * mDeltaX(K)))
				mMa(Index, K) = mMa(Index0, K) + mG(Index, K) * mDeltaT * 1000
				If mMa(Index, K) < 0.0 Then
					mMa(Index, K) = 0.0
				End If
				mMaMax = Math.Max(mMa(Index, K), mMaMax)
			End If
		Next
		If mP(Index, mNx) = PressSat(mT(Index, mNx)) Then
			mG(Index, mNx) = mhpi * (mPi(Index) - mP(Index, mNx)) - deltaAria * (mP(Index, mNx) - mP(Index, mNx - 1)) / (mMu(mNx) * mDeltaX(mNx))
			mMa(Index, mNx) = mMa(Index0, mNx) + mG(Index, mNx) * mDeltaT * 1000
			If mMa(Index, mNx) < 0.0 Then
				mMa(Index, mNx) = 0.0
			End If
			mMaMax = Math.Max(mMa(Index, mNx), mMaMax)
		End If

	End Sub
	''' <summary>
	''' Sets the starting vapour state at step mNini to 80% of PressSat at the starting temperature
	''' and seeds the Pmin/Pmax/PsatMax trackers. It allocates mG and mMa and records initial
	''' condensation with the flux formulas of CalcCondensa, keeping only positive inflows. It needs
	''' mT(mNini) from CondIniT and the arrays from ImpostaMatrP.
	''' </summary>
	Private Sub CondIniP()

		If mBp Is Nothing = False Then
			Dim W0(mNx) As Double
			Dim PhiN(mNx) As Double
			Dim Phi(mNx) As Double
			For i As Integer = 0 To mNx
				Phi(i) = mBp(1, i)
			Next
			PhiN = RisSLsimm(mKp, Phi)
			' Starting values chosen so the first real value replaces them: 10000 for the minimum
			' and 0 for the maxima.
			mPmin = 10000.0
			mPmax = 0.0
			mPsatMax = 0.0
			For KpX As Integer = 0 To mNx
				mP(mNini, KpX) = 0.8 * PressSat(mT(mNini, KpX))
				mPmin = Math.Min(mP(mNini, KpX), mPmin)
				mPmax = Math.Max(mP(mNini, KpX), mPmax)
				mPsatMax = Math.Max(PressSat(mT(mNini, KpX)), mPsatMax)
			Next
			ReDim mG(mNt, mNx)
			ReDim mMa(mNt, mNx)
			mMaMax = 0.0
			If mP(mNini, 0) = PressSat(mT(mNini, 0)) Then
				mG(mNini, 0) = deltaAria * (mP(mNini, 1) - mP(mNini, 0)) / (mMu(1) * mDeltaX(1)) - mhpe(mNini) * (mP(mNini, 0) - mPe(mNini))
				If mG(mNini, 0) > 0.0 Then
					mMa(mNini, 0) = mG(mNini, 0) * mDeltaT * 1000
					mMaMax = Math.Max(mMa(mNini, 0), mMaMax)
				End If
			End If
			For K As Integer = 1 To mNx - 1
				If mP(mNini, K) = PressSat(mT(mNini, K)) Then
					mG(mNini, K) = deltaAria * ((mP(mNini, K + 1) - mP(mNini, K)) / (mMu(K + 1) * mDeltaX(K + 1)) - (mP(mNini, K) - mP(mNini, K - 1)) / (mMu(K) * mDeltaX(K)))
					If mG(mNini, K) > 0.0 Then
						mMa(mNini, K) = mG(mNini, K) * mDeltaT * 1000
						mMaMax = Math.Max(mMa(mNini, K), mMaMax)
					End If
				End If
			Next
			If mP(mNini, mNx) = PressSat(mT(mNini, mNx)) Then
				mG(mNini, mNx) = mhpi * (mPi(mNini) - mP(mNini, mNx)) - deltaAria * (mP(mNini, mNx) - mP(mNini, mNx - 1)) / (mMu(mNx) * mDeltaX(mNx))
				If mG(mNini, mNx) > 0 Then
					mMa(mNini, mNx) = mG(mNini, mNx) * mDeltaT * 1000
					mMaMax = Math.Max(mMa(mNini, mNx), mMaMax)
				End If
			End If
		End If

	End Sub
	''' <summary>
	''' Fills the exterior vapour pressure and vapour coefficient series. Each year K reads the
	''' hourly tables again from hour 0, and Imax clips the last year at mNt. Example: with mNanni =
	''' 2 and mNt = 17520, year 0 fills 0..8760 and year 1 fills 8760..17520. The shared index 8760
	''' ends up with year 1's hour 0.
	''' </summary>
	Private Sub ImpostaPe()
		'restituisce un vettore con la pressione di vapore esterna considerando
		'che il vettore è a copertura di anni costituiti da 365 giorni 
		ReDim mPe(mNt)
		ReDim mhpe(mNt)
		Dim OraIni As Integer
		For K As Integer = 0 To mNanni - 1
			Dim Imax As Integer = Math.Min(8760, mNt - 8760 * K)
			' With BVventOra set, each hour takes its wind from the climate table; otherwise every
			' step uses the single Vvent value.
			If BVventOra = 1 Then
				For i As Integer = 0 To Imax
					mhpe(8760 * K + i) = deltaAria * (67 + 90 * Prog.ClimaOra.VventOra(i))
				Next
			Else

				For i As Integer = 0 To Imax
					mhpe(8760 * K + i) = deltaAria * (67 + 90 * Vvent)
				Next
			End If
			OraIni = 0
			For i As Integer = 0 To Imax
				mPe(8760 * K + i) = Prog.ClimaOra.PressOra(OraIni)
				OraIni += 1
			Next
		Next
	End Sub
	''' <summary>
	''' Sets mhpi from orientation and fills mPi by the rule chosen in CondSup.TipoCalcSup. Rule 0
	''' adds a Te-dependent excess over Pe, rule 1 applies a fixed interior humidity of PhiI
	''' percent, and rule 2 adds an excess from production G over air change times volume. The
	''' yearly branch repeats this per year at offsets K·8760. It needs mPe, mTe and mTi, so it runs
	''' after ImpostaPe, ImpostaTe and ImpostaTi.
	''' </summary>
	Private Sub ImpostaPi()
		'restituisce un vettore con la pressione di vapore interna considerando
		'che il vettore è a copertura di anni costituiti da 365 giorni
		Dim DeltaPV As Double
		Select Case Parete.Orient
			Case -1
				mhpi = deltaAria / 0.03 'rsi verticale verso il basso
			Case 0
				mhpi = deltaAria / 0.004 'rsi verticale verso l'alto
			Case Else
				mhpi = deltaAria / 0.008 'rsi inclinato o verticale
		End Select


		'ORARIO ANNUALE
		If TipoClima = 1 Then
			ReDim mPi(mNt)
			For K As Integer = 0 To mNanni - 1
				'CALCOLO DELLA DELTAPV GIORNALIERA
				Select Case mParete.CondSup.TipoCalcSup
					Case 0

						For i As Integer = 0 To 8760
							' The excess falls linearly from DpMax at Te ≤ 0 to DpMin above 20.
							' Example: DpMin 100, DpMax 800 and Te 5 give 100 + 700·15/20 = 625
							' added to Pe.
							If mTe(K * 8760 + i) > 0 Then
								If mTe(K * 8760 + i) > 20 Then
									DeltaPV = mParete.CondSup.DpMin 'dpmin
								Else
									DeltaPV = mParete.CondSup.DpMin + (mParete.CondSup.DpMax - mParete.CondSup.DpMin) * (20 - mTe(i)) / 20 'dpmin+(dpmax-dpmin)*(20-Te)/20	[Pa]	calcolo della variazione della pressione di vapore
								End If
							Else
								DeltaPV = mParete.CondSup.DpMax 'dpmax
							End If
							mPi(K * 8760 + i) = mPe(K * 8760 + i) + DeltaPV 'pressione di vapore interna oraria
						Next
					Case 1
						For i As Integer = 0 To 8760
							mPi(K * 8760 + i) = PressSat(mTi(K * 8760 + i)) * mParete.CondSup.PhiI / 100
						Next
					Case 2
						Dim RicAria As Double = mParete.CondSup.RicAria
						For i As Integer = 0 To 8760
							' When Nconst is 0 the air-change rate follows Te as RicAria0 +
							' RicAria1·Te; otherwise the constant RicAria is kept.
							If mParete.CondSup.Nconst = 0 Then
								RicAria = mParete.CondSup.RicAria0 + mParete.CondSup.RicAria1 * mTe(i)
							End If
							' A zero or negative rate-times-volume would be an invalid divisor, so
							' the excess is set to 0.
							If RicAria * mParete.CondSup.Vol > 0 Then
								DeltaPV = 462 * ((mTi(K * 8760 + i) + mTe(K * 8760 + i)) / 2 + 273) * mParete.CondSup.G / (RicAria * mParete.CondSup.Vol)
							Else
								DeltaPV = 0.0
							End If
							mPi(K * 8760 + i) = mPe(K * 8760 + i) + DeltaPV 'pressione di vapore interna oraria
						Next
				End Select
			Next
			'ORARIO GENERICO 
		Else


			ReDim mPi(mNt) ' pressione di vapore interna considerata ad ogni passo
			Select Case mParete.CondSup.TipoCalcSup
				Case 0 'CALCOLO DELLA DELTAPV GIORNALIERA
					For i As Integer = 0 To mNt
						If mTe(i) > 0 Then
							If mTe(i) > 20 Then
								DeltaPV = mParete.CondSup.DpMin 'dpmin
							Else
								DeltaPV = mParete.CondSup.DpMin + (mParete.CondSup.DpMax - mParete.CondSup.DpMin) * (20 - mTe(i)) / 20 'dpmin+(dpmax-dpmin)*(20-Te)/20	[Pa]	calcolo della variazione della pressione di vapore
							End If
						Else
							DeltaPV = mParete.CondSup.DpMax 'dpmax
						End If
						mPi(i) = mPe(i) + DeltaPV 'pressione di vapore interna oraria
					Next

				Case 1
					For i As Integer = 0 To mNt
						mPi(i) = PressSat(mTi(i)) * mParete.CondSup.PhiI / 100
					Next

				Case 2
					Dim RicAria As Double = mParete.CondSup.RicAria
					For i As Integer = 0 To mNt
						If mParete.CondSup.Nconst = 0 Then
							RicAria = mParete.CondSup.RicAria0 + mParete.CondSup.RicAria1 * mTe(i)
						End If
						If RicAria * mParete.CondSup.Vol > 0 Then
							DeltaPV = 462 * ((mTi(i) + mTe(i)) / 2 + 273) * mParete.CondSup.G / (RicAria * mParete.CondSup.Vol)
						Else
							DeltaPV = 0.0
						End If
						mPi(i) = mPe(i) + DeltaPV 'pressione di vapore interna oraria
					Next
			End Select
		End If
	End Sub
	''' <summary>
	''' Allocates the vapour matrices and builds the permeance matrix mKp and the step-mNini surface
	''' loads. Element K conducts deltaAria/(mMu(K)·mDeltaX(K)); node 0 adds mhpe and node mNx adds
	''' mhpi. mMp and mMatP are only sized here, because AggMatP fills them every step.
	''' </summary>
	Private Sub ImpostaMatrP()
		ReDim mBp(1, mNx)
		ReDim mMp(mNx, mNx)
		ReDim mKp(mNx, mNx)
		ReDim mKw(mNx, mNx)
		ReDim mMatP(mNx, mNx)
		'cond al bordo
		mKp(0, 0) = mhpe(mNini) + deltaAria / (mMu(1) * mDeltaX(1))
		mKp(0, 1) = -deltaAria / (mMu(1) * mDeltaX(1))
		For KpX As Integer = 1 To mNx - 1
			mKp(KpX, KpX) = deltaAria / (mMu(KpX) * mDeltaX(KpX)) + deltaAria / (mMu(KpX + 1) * mDeltaX(KpX + 1))
			mKp(KpX, KpX - 1) = -deltaAria / (mMu(KpX) * mDeltaX(KpX))
			mKp(KpX, KpX + 1) = -deltaAria / (mMu(KpX + 1) * mDeltaX(KpX + 1))
		Next
		mKp(mNx, mNx) = deltaAria / (mMu(mNx) * mDeltaX(mNx)) + mhpi
		mKp(mNx, mNx - 1) = -deltaAria / (mMu(mNx) * mDeltaX(mNx))

		mBp(1, 0) = mhpe(mNini) * mPe(mNini)
		mBp(1, mNx) = mhpi * mPi(mNini)
		For KpX As Integer = 1 To mNx - 1
			mBp(1, KpX) = 0.0
		Next
	End Sub
	''' <summary>
	''' Runs a full simulation, and the setup order matters. ImpostaX must set mNx before any array
	''' is sized, the temperature series must precede ImpostaMatrT, and the pressure series must
	''' precede ImpostaMatrP and CondIniP. Mode 0 repeats the period on temperature alone until its
	''' end matches its start within 0.01. Other modes step once through the series with a converged
	''' coupling loop per step. Setting Bannulla during a step leaves the method before CalcFlusso.
	''' </summary>
	Public Sub Calcola()

		Bannulla = False
		ImpostaX() 'imposta i mDeltaX dei materiali
		' The progress bar counts processed steps out of mNt.
		frmDina.PrbTempo.Maximum = mNt
		ReDim mT(mNt, mNx)
		ReDim mP(mNt, mNx)
		ReDim mFlusso(mNt, mNx + 1)
		ReDim mUc(mNt, mNx + 1)
		' Re-created on every run; CalcEnergia also clears it before averaging.
		ReDim mUm(mNx + 1)

		ImpostaTe() 'imposta il vettore mTe
		ImpostaTi()
		ImpostaMatrT()
		CondIniT()

		'CALCOLO UMIDITà
		ImpostaPe()
		ImpostaPi()
		ImpostaMatrP()
		CondIniP()

		'calcolo della temperatura
		Dim Theta0(mNx), Theta1(mNx) As Double
		Dim P01(mNx), P00(mNx) As Double

		' Each pass integrates all steps, then copies the final state into row 0 as the next
		' start; Scarto is the largest change at any node. After more than two passes, a Scarto
		' larger than the previous one stops the loop with a message.
		If TipoClima = 0 Then 'condizione di partenza incognita
			Dim TI As Double = 0.01
			Dim Scarto As Double = 1.0
			Dim ScartoMax As Double = 10.0
			mNiter = 0
			Do While Scarto > TI
				' PassoP is not called in this branch, so P01 keeps its initial zeros.
				For i As Integer = 1 To mNt
					'portiamo Te1 a Te0
					For K As Integer = 0 To mNx
						Theta0(K) = mT(i - 1, K)
					Next
					'risolviamo il passo
					Theta1 = PassoT(i, i - 1, Theta0, P01)
					'riportiamo TE0 a Te
					For K As Integer = 0 To mNx
						mT(i, K) = Theta1(K)
					Next
					frmDina.PrbTempo.Value = i
					Application.DoEvents()
				Next
				'e calcoliamo l'errore
				Scarto = 0.0
				For i As Integer = 0 To mNx
					If Scarto < Math.Abs(mT(mNt, i) - mT(0, i)) Then
						Scarto = Math.Abs(mT(mNt, i) - mT(0, i))
					End If
					mT(0, i) = mT(mNt, i)
				Next
				' e aggiorniamo l'iterazione
				mNiter += 1
				My.Application.DoEvents()
				If Niter > 2 And Scarto > ScartoMax Then
					MessageBox.Show("Non converge")
					Exit Do
				End If
				ScartoMax = Scarto
			Loop
			' le temperature sono calcolate 

		Else 'condizione al contorno nota
			Dim N As Integer
			Dim TI As Double = 0.01
			Dim DeltaV As Double
			Dim DeltaV0 As Double
			'calcolo delle condizioni iniziali a partire da nINI
			For i As Integer = mNini + 1 To mNt
				Application.DoEvents()
				' Checked between steps so a caller can stop a long run; the method returns
				' without computing fluxes.
				If Bannulla Then
					Exit Sub
				End If
				N = 0
				DeltaV = 1000.0
				DeltaV0 = 2000.0
				For K As Integer = 0 To mNx
					Theta0(K) = mT(i - 1, K)
					P00(K) = mP(i - 1, K)
				Next
				' And binds tighter than Or. The loop therefore continues while the change exceeds
				' 0.01, fewer than 1000 passes have run and the change is still shrinking, and it
				' always makes a second pass. Pressure changes count at 1/100, so a 1 Pa shift
				' weighs like 0.01 of temperature.
				Do While DeltaV > TI And N < 1000 And DeltaV < DeltaV0 Or N = 1
					N = N + 1
					' Each pass takes water content from the current iterate, then solves vapour,
					' then temperature using the fresh pressures. The results become the next
					' iterate.
					CalcW(i, Theta0, P00)
					P01 = PassoP(i, i - 1, Theta0, P00)
					Theta1 = PassoT(i, i - 1, Theta0, P01)
					'riportiamo TE0 a Te
					DeltaV0 = DeltaV
					DeltaV = 0.0
					For K As Integer = 0 To mNx
						DeltaV = Math.Max(DeltaV, Math.Abs(Theta1(K) - Theta0(K)))
						DeltaV = Math.Max(DeltaV, Math.Abs(P01(K) - P00(K)) / 100)
						Theta0(K) = Theta1(K)
						P00(K) = P01(K)
					Next
				Loop
				' A final change above 1000 ends the stepping, and the later rows are left as they
				' are.
				If DeltaV > 1000 Then Exit For
				For K As Integer = 0 To mNx
					mT(i, K) = Theta1(K)
					mP(i, K) = P01(K)

					mPmin = Math.Min(mP(i, K), mPmin)
					mPmax = Math.Max(mP(i, K), mPmax)
					mPsatMax = Math.Max(PressSat(mT(i, K)), mPsatMax)
				Next
				CalcCondensa(i, i - 1)


				' Example with mNt 8760 and mNini 100: this shows 1..8660, then 8660 after step 0,
				' then 8661..8759 in the last loop.
				frmDina.PrbTempo.Value = i - mNini
			Next
			'calcola il valore della prima ora dell'anno considerando l'ultima dell'ultimo anno precedente
			N = 0
			' Step 0 continues from step mNt, treating the series as periodic. When mNini is 0
			' this replaces the starting state set by CondIniT and CondIniP.
			DeltaV = 1000.0
			DeltaV0 = 2000.0
			For K As Integer = 0 To mNx
				Theta0(K) = mT(mNt, K)
				P00(K) = mP(mNt, K)
			Next
			' Unlike the main loop, there is no forced second pass here.
			Do While DeltaV > TI And N < 1000 And DeltaV < DeltaV0
				N = N + 1 'contatore delle iterazioni
				CalcW(0, Theta0, P00)
				P01 = PassoP(0, mNt, Theta0, P00)
				Theta1 = PassoT(0, mNt, Theta0, P01)

				'calcoliamo l'errore		
				DeltaV0 = DeltaV
				DeltaV = 0.0
				For K As Integer = 0 To mNx
					DeltaV = Math.Max(DeltaV, Math.Abs(Theta1(K) - Theta0(K)))
					DeltaV = Math.Max(DeltaV, Math.Abs(P01(K) - P00(K)) / 100)
					'portiamo Te1 a Te0 perche' alla successiva iterazione riparto da questi valori
					Theta0(K) = Theta1(K)
					P00(K) = P01(K)
				Next
			Loop
			For K As Integer = 0 To mNx
				mT(0, K) = Theta1(K)
				mP(0, K) = P01(K)

				mPmin = Math.Min(mP(0, K), mPmin)
				mPmax = Math.Max(mP(0, K), mPmax)
				mPsatMax = Math.Max(PressSat(mT(0, K)), mPsatMax)
			Next
			' Passing Index0 = mNt carries condensate over from the end of the series.
			CalcCondensa(0, mNt)
			frmDina.PrbTempo.Value = mNt - mNini
			Application.DoEvents()

			' Fills the steps before the start step; this loop is empty when mNini is 0 or 1.
			For i As Integer = 1 To mNini - 1
				Application.DoEvents()
				If Bannulla Then
					Exit Sub
				End If
				N = 0
				DeltaV = 1000.0
				DeltaV0 = 2000.0
				For K As Integer = 0 To mNx
					Theta0(K) = mT(i - 1, K)
					P00(K) = mP(i - 1, K)
				Next

				Do While DeltaV > TI And N < 1000 And DeltaV < DeltaV0
					N = N + 1 'contatore delle iterazioni
					CalcW(i, Theta0, P00)
					P01 = PassoP(i, i - 1, Theta0, P00)
					Theta1 = PassoT(i, i - 1, Theta0, P01)
					'riportiamo TE0 a Te
					DeltaV0 = DeltaV
					DeltaV = 0.0
					For K As Integer = 0 To mNx
						DeltaV = Math.Max(DeltaV, Math.Abs(Theta1(K) - Theta0(K)))
						DeltaV = Math.Max(DeltaV, Math.Abs(P01(K) - P00(K)) / 100)
						Theta0(K) = Theta1(K)
						P00(K) = P01(K)
					Next
				Loop
				If DeltaV > 1000 Then Exit For
				For K As Integer = 0 To mNx
					mT(i, K) = Theta1(K)
					mP(i, K) = P01(K)

					mPmin = Math.Min(mP(i, K), mPmin)
					mPmax = Math.Max(mP(i, K), mPmax)
					mPsatMax = Math.Max(PressSat(mT(i, K)), mPsatMax)
				Next
				CalcCondensa(i, i - 1)


				frmDina.PrbTempo.Value = mNt - mNini + i
				Application.DoEvents()


			Next
			' le temperature sono calcolate nell'ordine da mNini+1 in poi

		End If
		' Fluxes and totals are derived from the finished mT, so this call must come last.
		CalcFlusso()

	End Sub
	''' <summary>
	''' Splits each layer into nX elements in proportion to its share of the wall thickness, at
	''' least 1 per layer. It then sets mNx to the total and sizes every per-element array. Example:
	''' with mNx 40, a 0.3 layer in a 0.4 wall gets 30 elements, while a 0.005 layer gets 1 although
	''' its share is 0.5. Because mNx is overwritten, a second run targets the previous total.
	''' </summary>
	Private Sub ImpostaX()
		Dim K As Integer
		For Each mat In mParete.materiali
			mat.nX = mNx * mat.Spess / mParete.Spess
			If mat.nX < 1 Then
				mat.nX = 1
			End If
			mat.deltaX = mat.Spess / mat.nX
		Next
		mNx = 0
		For Each mat In mParete.materiali
			mNx += mat.nX
		Next
		ReDim mDeltaX(mNx)
		ReDim mLambda(mNt, mNx)
		ReDim mRho(mNx)
		ReDim mC(mNx)
		ReDim mMu(mNx)
		ReDim mW(mNt, mNx)
		ReDim mDWphi(mNx)
		ReDim mDws(mNx)
		ReDim mDww(mNx)
		ReDim pcm(mNx)
		mLambdaMax = 0
		IDpcm = 0
		For i As Integer = 0 To mParete.materiali.Count - 1
			With mParete.materiali(i)
				If .cat = "PCM" Then
					IDpcm = .ID
				End If
				For j As Integer = 1 To .nX
					' K counts elements across the whole wall, so layer order decides which nodes
					' each layer spans.
					K += 1
					mDeltaX(K) = .deltaX
					' A zero conductivity is replaced by thickness over resistance and written
					' back to the layer.
					If .Lambda = 0 Then
						.Lambda = .Spess / .Res
					End If
					mLambda(0, K) = .Lambda
					mLambdaMax = Math.Max(mLambda(0, K), mLambdaMax)
					mRho(K) = .Rho
					mC(K) = .C
					' The 1-based layer index is stored so that 0 can mean "not PCM".
					If .cat = "PCM" Then
						pcm(K) = i + 1
					End If

					' A zero resistance factor is treated as 1, which keeps the permeance division
					' finite.
					If .Mu = 0.0 Then
						mMu(K) = 1.0
					Else
						mMu(K) = .Mu
					End If
				Next
				' Node 0 has no element of its own, so it mirrors element 1.
				mLambda(0, 0) = mLambda(0, 1)
			End With
		Next
	End Sub

	''' <summary>
	''' Builds the conductance matrix mKt, the consistent heat-capacity matrix mMt and mMatT = mMt +
	''' mDeltaT·mKt, plus the step-mNini surface loads. Each element adds λ/Δx to both nodes'
	''' diagonals and subtracts it off-diagonal, and spreads ρcΔx as 1/3 on the diagonal and 1/6 off
	''' it. Example: ρc = 1e6 and Δx = 0.01 give 3333 on the diagonal and 1667 off it; λ = 0.8 gives
	''' ±80 in mKt.
	''' </summary>
	Private Sub ImpostaMatrT()


		ReDim mBt(1, mNx)
		ReDim mMt(mNx, mNx)
		ReDim mKt(mNx, mNx)
		ReDim mMatT(mNx, mNx)

		'cond al bordo
		mKt(0, 0) = mhe(mNini) + mLambda(0, 1) / mDeltaX(1)
		mKt(0, 1) = -mLambda(0, 1) / mDeltaX(1)
		mMt(0, 0) = mRho(1) * mC(1) * mDeltaX(1) / 3
		mMt(0, 1) = mRho(1) * mC(1) * mDeltaX(1) / 6
		mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
		mMatT(0, 1) = mMt(0, 1) + mDeltaT * mKt(0, 1)
		For KpX As Integer = 1 To mNx - 1
			mKt(KpX, KpX) = mLambda(0, KpX) / mDeltaX(KpX) + mLambda(0, KpX + 1) / mDeltaX(KpX + 1)
			mKt(KpX, KpX - 1) = -mLambda(0, KpX) / mDeltaX(KpX)
			mKt(KpX, KpX + 1) = -mLambda(0, KpX + 1) / mDeltaX(KpX + 1)
			mMt(KpX, KpX) = (mRho(KpX) * mC(KpX) * mDeltaX(KpX) + mRho(KpX + 1) * mC(KpX + 1) * mDeltaX(KpX + 1)) / 3
			mMt(KpX, KpX - 1) = mRho(KpX) * mC(KpX) * mDeltaX(KpX) / 6
			mMt(KpX, KpX + 1) = mRho(KpX + 1) * mC(KpX + 1) * mDeltaX(KpX + 1) / 6
			mMatT(KpX, KpX) = mMt(KpX, KpX) + mDeltaT * mKt(KpX, KpX)
			mMatT(KpX, KpX - 1) = mMt(KpX, KpX - 1) + mDeltaT * mKt(KpX, KpX - 1)
			mMatT(KpX, KpX + 1) = mMt(KpX, KpX + 1) + mDeltaT * mKt(KpX, KpX + 1)
		Next
		mKt(mNx, mNx) = mLambda(0, mNx) / mDeltaX(mNx) + mhi(mNini)
		mKt(mNx, mNx - 1) = -mLambda(0, mNx) / mDeltaX(mNx)
		mMt(mNx, mNx) = mRho(mNx) * mC(mNx) * mDeltaX(mNx) / 3
		mMt(mNx, mNx - 1) = mRho(mNx) * mC(mNx) * mDeltaX(mNx) / 6
		mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
		mMatT(mNx, mNx - 1) = mMt(mNx, mNx - 1) + mDeltaT * mKt(mNx, mNx - 1)
		' The exterior load is the exchange term, plus absorbed radiation when mBrad is 1, minus
		' the sky term when BPhiSky is 1. CondContT repeats this for every step.
		mBt(1, 0) = mhe(mNini) * mTe(mNini)
		If mBrad = 1 Then
			mBt(1, 0) += Parete.SupEst.alpha * mRad(mNini)
		End If
		If BPhiSky = 1 Then
			mBt(1, 0) -= mPhiSky(mNini)
		End If
		mBt(1, mNx) = mhi(mNini) * mTi(mNini)

	End Sub

	''' <summary>
	''' The starting temperature at step mNini is 20 at every node.
	''' </summary>
	Private Sub CondIniT()

		If mBt Is Nothing = False Then
			Dim Theta1(mNx) As Double
			Dim Phi(mNx) As Double
			For i As Integer = 0 To mNx
				Phi(i) = mBt(1, i)
			Next
			Theta1 = RisSLsimm(mKt, Phi)
			For i As Integer = 0 To mNx
				mT(mNini, i) = 20
			Next
		End If
	End Sub

	''' <summary>
	''' Fills the exterior temperature, exterior coefficient, radiation and sky-loss series for the
	''' climate mode, and sums 1/mhe into mRseM. Without BcalcRse the coefficient is the constant
	''' 1/Rse, or a fixed default when Rse is 0. With BcalcRse it is a wind-dependent part plus Hrad
	''' = 4·Eps·sigma·(Te − zeroAss)³. Mode 1 also forces mNt = 8760·mNanni and mDeltaT = 3600. Mode
	''' 2 reads measured surface temperatures and uses mhe = 1000, which outweighs a typical element
	''' term such as 80.
	''' </summary>
	Private Sub ImpostaTe()

		ReDim mTe(mNt)
		ReDim mhe(mNt)
		ReDim mRad(mNt)
		ReDim mPhiSky(mNt)
		Dim Hrad As Double = 5
		Select Case TipoClima

			Case 0 'diversi giorni 
				If Rse = 0 Then
					mhe(0) = 13.5 'Rse(La)
				Else
					mhe(0) = 1 / Rse
				End If
				mRseM = 0.0
				For i As Integer = 0 To mNt
					mTe(i) = Prog.Clima.TempOraEst(i)  ' dati SAP 4 valori come UNI-TS
					mRad(i) = mParete.SupEst.bIrr * Prog.Clima.IrrOra(i, mParete.Orient)
					Hrad = 4 * mParete.SupEst.Eps * sigma * (Prog.Clima.TempOraEst(i) - zeroAss) ^ 3
					If BcalcRse = 1 Then
						If BVventOra = 0 Then
							mhe(i) = 4 + 4 * Vvent
						Else
							mhe(i) = 20

						End If
						mhe(i) += Hrad
						mRseM += 1 / (mhe(i))
					Else
						mhe(i) = mhe(0)
					End If
					If BTskyMis = 1 Then
						' Sky loss scales with Hrad and Fsky. With BTskyMis it uses the difference
						' Te − Tsky; otherwise it uses the fixed DeltaTsky.
						mPhiSky(i) = Fsky() * Hrad * (mTe(i) - Tsky)
					Else
						mPhiSky(i) = Fsky() * Hrad * (mParete.CondEsterne.DeltaTsky)
					End If

				Next

			Case 1 'anno con orario generico
				If Rse = 0 Then
					mhe(0) = 25 'Rse(La)
				Else
					mhe(0) = 1 / Rse
				End If
				mNt = 8760 * mNanni
				mDeltaT = 3600
				mRseM = 0.0
				For K As Integer = 0 To mNanni - 1
					For i As Integer = 0 To 8760
						mTe(8760 * K + i) = Prog.ClimaOra.TeOra(i)  ' dati SAP 4 valori come UNI-TS
						mRad(8760 * K + i) = Prog.ClimaOra.RadOraOrient(i, Parete.Orient)
						Hrad = 4 * mParete.SupEst.Eps * sigma * (mTe(i) - zeroAss) ^ 3
						If BcalcRse = 1 Then
							If BVventOra = 0 Then
								mhe(8760 * K + i) = 4 + 4 * Vvent
							Else
								mhe(8760 * K + i) = 4 + 4 * Prog.ClimaOra.VventOra(i) 'Rse(La) 'NB. Vvent deve essere definito
							End If
							mhe(8760 * K + i) += Hrad
							mRseM += 1 / (mhe(8760 * K + i))
						Else
							mhe(8760 * K + i) = mhe(0)
						End If
						If BTskyMis = 1 Then

							mPhiSky(8760 * K + i) = Fsky() * Hrad * (mTe(8760 * K + i) - Tsky)
						Else
							mPhiSky(8760 * K + i) = Fsky() * Hrad * (mParete.CondEsterne.DeltaTsky)
						End If
					Next
				Next
			Case 2 'misure esterne
				mhe(0) = 1000
				For i As Integer = 0 To mNt
					mhe(i) = 1000
					mTe(i) = mParete.CondEsterne.TseMis(i)
				Next
		End Select
		' Dividing by mNt turns the sum into the mean exterior resistance; mode 2 adds nothing to
		' the sum.
		mRseM /= mNt
	End Sub
	''' <summary>
	''' Factor on the sky term by orientation: 0 for Orient below 0, 1/2 for Orient above 1, and 1
	''' otherwise.
	''' </summary>
	Private Function Fsky() As Double
		Fsky = 1
		If mParete.Orient < 0 Then
			Fsky = 0
		ElseIf mParete.Orient > 1 Then
			Fsky = 1 / 2
		End If
	End Function

	''' <summary>
	''' Fills the interior temperature mTi and coefficient mhi. Orientation picks a default
	''' coefficient and a base part lambda0s, and a positive Rsi overrides the default. Mode 0 holds
	''' mTsetC, and mode 2 clamps Te into [mTsetH, mTsetC]. Mode 1 uses mTsetH for the first 24
	''' steps and afterwards follows the 24-step mean of Te. It needs mTe, so ImpostaTe runs first.
	''' </summary>
	Private Sub ImpostaTi()
		'IMPONE LA TEMP INIZIALE
		ReDim mTi(mNt)
		ReDim mhi(mNt)
		Dim lambda0s As Double
		'imposta la temperatura operante 
		Select Case mParete.Orient

			Case -1 ' rsi=0.17
				lambda0s = 0.7
				mhi(0) = 5.88235294117647 '0.17
			Case 0  ' rsi=0.1
				lambda0s = 5
				mhi(0) = 10 '0.1

			Case Else ' rsi=0.13
				lambda0s = 2.5
				mhi(0) = 7.692307692307692 '0.13
		End Select

		If Rsi > 0 Then
			mhi(0) = 1 / Rsi
		End If
		mRsiM = 0.0
		Select Case TipoClima
			Case 0 'diversi giorni
				For i As Integer = 0 To mNt
					mTi(i) = mTsetC 'set point del condizionatore estivo
					If BcalcRse = 1 Then
						' With BcalcRse, the coefficient is lambda0s plus a radiative part that
						' grows with the cube of the temperature offset from zeroAss.
						mhi(i) = lambda0s + 4 * mEpsI * sigma * (mTi(i) - zeroAss) ^ 3
						mRsiM += 1 / mhi(i)

					Else
						mhi(i) = mhi(0) 'Rsi
					End If
				Next

			Case 1 'anno con orario generico
				Dim tmed As Double
				For K As Integer = 0 To mNanni - 1
					For i As Integer = 0 To 8760
						'se siamo all' inizio dell' anno mTi è posto pari a mTsetH
						If K = 0 And i < 24 Then
							mTi(i) = mTsetH

						Else
							'casistica generale tt gli altri giorni dell'ultimo anno
							tmed = 0.0
							' si calcola la media delle temperature precedenti
							For h As Integer = 0 To 23
								' The mean covers the current step and the 23 before it; the
								' first-day branch keeps the index non-negative in year 0.
								tmed += mTe(K * 8760 + i - h) 'ririto della media delle temperature precedenti per h che và da 0 a 23
							Next
							tmed /= 24
							' Example with TsetH 20 and TsetC 26: a mean of 15 gives 20 + 6·5/10 =
							' 23. Means below 10 give 20, and means above 20 give 26.
							If tmed < 10 Then
								mTi(K * 8760 + i) = mTsetH
							ElseIf tmed > 20 Then
								mTi(K * 8760 + i) = mTsetC
							Else
								mTi(K * 8760 + i) = mTsetH + (mTsetC - mTsetH) * (tmed - 10) / 10
							End If
						End If 'tmed	[K°]	temp media precedente
						If BcalcRse = 1 Then
							mhi(K * 8760 + i) = lambda0s + 4 * mEpsI * sigma * (mTi(i) - zeroAss) ^ 3
							mRsiM += 1 / mhi(K * 8760 + i)

						Else
							mhi(K * 8760 + i) = mhi(0) 'Rsi
						End If
					Next

				Next

			Case 2 'temp costante estiva 
				For i As Integer = 0 To mNt
					mTi(i) = Math.Max(mTsetH, Math.Min(mTsetC, mTe(i)))
					mhi(i) = mhi(0)
				Next

		End Select
		mRsiM /= mNt
	End Sub
	''' <summary>
	''' Updates the specific heat of PCM elements from their tabulated curves at step Index's
	''' temperature, then rewrites the mMt entries touching any PCM element. indTcp and Tcp1
	''' persist, so the walk up or down the Tcp table starts where it last stopped. Cooling (below
	''' the previous step) reads CpDec, otherwise Cp is read; step 0 always reads Cp. Temperatures
	''' beyond the table use the end entry.
	''' </summary>
	Private Sub ScriviMatPcm(ByVal Index As Integer)

		' Calcolo del coefficiente dT/dh
		Dim Mat As New ClsMateriale
		For K As Integer = 1 To mNx
			If pcm(K) > 0 Then ' verifica se il materiale e' pcm Se e' minore o uguale a zero non e' pcm
				Mat = mParete.materiali(pcm(K) - 1)
				If indTcp = 0 Then
					Tcp1 = Mat.Tcp(1)
				End If
				If mT(Index, K) < Mat.Tcp(1) Then
					indTcp = 0
				ElseIf mT(Index, K) > Mat.Tcp(Mat.DimVett) Then
					indTcp = Mat.DimVett
				ElseIf mT(Index, K) > Tcp1 Then
					' Example: Tcp(1..4) = 18, 20, 22, 24, starting indTcp 0 and T = 21. The walk
					' passes 18 and 20 and stops before 22, giving indTcp = 2 and a cp
					' interpolated between entries 2 and 3.
					While mT(Index, K) > Mat.Tcp(indTcp + 1)
						indTcp += 1
					End While
				Else
					While mT(Index, K) < (Mat.Tcp(indTcp)) 'FINCHE' IL VALORE E' PIU' PICCOLO DEL VALORE DEL VETTORE
						indTcp -= 1
					End While
				End If
				If Index = 0 Then
					If indTcp = 0 Then
						mC(K) = Mat.Cp(1)
					ElseIf indTcp = Mat.DimVett Then
						mC(K) = Mat.Cp(indTcp)
					Else
						mC(K) = Interp(mT(Index, K), Mat.Tcp(indTcp), Mat.Tcp(indTcp + 1), Mat.Cp(indTcp), Mat.Cp(indTcp + 1))
					End If
				Else
					If mT(Index, K) < mT(Index - 1, K) Then
						If indTcp = 0 Then
							mC(K) = Mat.CpDec(1)
						ElseIf indTcp = Mat.DimVett Then
							mC(K) = Mat.CpDec(indTcp)
						Else
							mC(K) = Interp(mT(Index, K), Mat.Tcp(indTcp), Mat.Tcp(indTcp + 1), Mat.CpDec(indTcp), Mat.CpDec(indTcp + 1))
						End If
					Else
						If indTcp = 0 Then
							mC(K) = Mat.Cp(1)
						ElseIf indTcp = Mat.DimVett Then
							mC(K) = Mat.Cp(indTcp)
						Else
							mC(K) = Interp(mT(Index, K), Mat.Tcp(indTcp), Mat.Tcp(indTcp + 1), Mat.Cp(indTcp), Mat.Cp(indTcp + 1))
						End If
					End If
				End If
				Tcp1 = mT(Index, K)
			End If
		Next
		' Rows not touching a PCM element keep their values. Inside PassoT, AggMatT then rebuilds
		' mMatT from the new mMt.
		For KpX As Integer = 0 To mNx

			Select Case KpX
				Case 0
					If pcm(1) > 0 Then
						mMt(KpX, KpX) = mRho(1) * mC(1) * mDeltaX(KpX + 1) / 3
						mMt(KpX, KpX + 1) = mRho(1) * mC(1) * mDeltaX(KpX + 1) / 6
					End If
				Case mNx
					If pcm(mNx) > 0 Then
						mMt(KpX, KpX) = mRho(mNx) * mC(mNx) * mDeltaX(KpX) / 3
						mMt(KpX, KpX - 1) = mRho(mNx) * mC(mNx) * mDeltaX(KpX) / 6
					End If
				Case Else

					If pcm(KpX) + pcm(KpX + 1) > 0 Then
						mMt(KpX, KpX) = (mRho(KpX) * mC(KpX) * mDeltaX(KpX) + mRho(KpX + 1) * mC(KpX + 1) * mDeltaX(KpX + 1)) / 3
						mMt(KpX, KpX - 1) = mRho(KpX) * mC(KpX) * mDeltaX(KpX) / 6
						mMt(KpX, KpX + 1) = mRho(KpX + 1) * mC(KpX + 1) * mDeltaX(KpX + 1) / 6
					End If

			End Select
		Next

	End Sub
	''' <summary>
	''' Solves mat·x = vet by Cholesky factorisation. It builds a lower-triangular L with L·Lᵀ =
	''' mat, then applies forward substitution and back substitution. Only the lower triangle of mat
	''' is read, and mat must be positive definite, or the square root gets a negative argument and
	''' yields NaN. Example: [[4,2],[2,5]] and [2,1] give L = [[2,0],[1,2]], then y = [1,0] and x =
	''' [0.5,0].
	''' </summary>
	Private Function RisSLsimm(ByRef mat As Double(,), ByRef vet As Double()) As Double()
		'Restituisce il vettore soluzione di un sistema lineare con matrice mat simmetrica e vettore noto
		Dim ris As Double
		Dim dimVet As Integer = vet.Length - 1
		Dim temp As Double(,) = New Double(dimVet, dimVet) {}
		For i As Integer = 0 To dimVet
			For j As Integer = 0 To i - 1
				ris = 0.0
				For k As Integer = 0 To j - 1
					ris += temp(i, k) * temp(j, k)
				Next
				temp(i, j) = (mat(i, j) - ris) / temp(j, j)
			Next
			ris = 0.0
			For j As Integer = 0 To i - 1
				ris += temp(i, j) * temp(i, j)
			Next
			temp(i, i) = Math.Sqrt(mat(i, i) - ris)
		Next
		Dim soluzione() As Double = New Double(dimVet) {}
		For i As Integer = 0 To dimVet
			ris = 0.0
			For j As Integer = 0 To i - 1
				ris += temp(i, j) * soluzione(j)
			Next
			soluzione(i) = (vet(i) - ris) / temp(i, i)
		Next

		' Back substitution reads Lᵀ through temp(j, i).
		For i As Integer = dimVet To 0 Step -1
			ris = 0.0
			For j As Integer = i + 1 To dimVet
				ris += temp(j, i) * soluzione(j)
			Next
			soluzione(i) = (soluzione(i) - ris) / temp(i, i)
		Next
		Return soluzione
	End Function
	''' <summary>
	''' Sets water content mW and slope mDWphi at every node for step Index, from relative humidity
	''' P/PressSat capped at 1. Layers with Bdina = 2 read the measured curve Wmis. Others use W and
	''' DWphi, scaled by density when TipoUM is 1 and by 1000 otherwise. Node 0 uses the first
	''' layer, and node K uses the layer owning element K. The running mWmax is also updated.
	''' </summary>
	Private Sub CalcW(ByVal Index As Integer, ByVal T0() As Double, ByVal P0() As Double)

		'DEFINISCE E IMPOSTA IL CONTENUTO DI ACQUA PER OGNI NODO
		Dim TdewSat As Double
		Dim ind As Integer
		Dim PhiW As Double
		'ASSUMIAMO CHE IN CONDIZIONI DI PASSAGGIO DI STATO REGNI L'EQUILIBRIO TERMICO (NON SI CONSIDERANO FENOMENI METASTABILI
		ind = 0
		TdewSat = T0(0)
		PhiW = P0(0) / PressSat(TdewSat)
		If (PhiW > 1) Then PhiW = 1
		If mParete.materiali(0).CarDina.Bdina = 2 Then
			mW(Index, 0) = mParete.materiali(0).CarDina.Wmis.V(PhiW)
			mDWphi(ind) = mParete.materiali(0).CarDina.Wmis.DV(PhiW)
		Else
			mW(Index, 0) = mParete.materiali(0).CarDina.W(PhiW)
			mDWphi(ind) = mParete.materiali(0).CarDina.DWphi(PhiW)
			If mParete.materiali(0).CarDina.TipoUM = 1 Then
				mW(Index, 0) *= mParete.materiali(0).Rho
				mDWphi(ind) *= mParete.materiali(0).Rho
			Else
				mW(Index, 0) *= 1000
				mDWphi(ind) *= 1000
			End If
		End If
		mWmax = Math.Max(mWmax, mW(Index, 0))
		For K As Integer = 0 To mParete.materiali.Count - 1
			With mParete.materiali(K)
				If .CarDina.Bdina = 2 Then
					For i As Integer = 1 To .nX
						ind += 1
						TdewSat = T0(ind)
						PhiW = P0(ind) / PressSat(TdewSat)
						If (PhiW > 1) Then PhiW = 1
						mW(Index, ind) = .CarDina.Wmis.V(PhiW)
						mWmax = Math.Max(mWmax, mW(Index, ind))
						mDWphi(ind) = .CarDina.Wmis.DV(PhiW)
					Next
				Else
					For i As Integer = 1 To .nX
						ind += 1
						TdewSat = T0(ind)
						PhiW = P0(ind) / PressSat(TdewSat)
						If (PhiW > 1) Then PhiW = 1
						mW(Index, ind) = .CarDina.W(PhiW)
						mDWphi(ind) = .CarDina.DWphi(PhiW)
						If .CarDina.TipoUM = 1 Then
							mW(Index, ind) *= .Rho
							mDWphi(ind) *= .Rho
						Else
							mW(Index, ind) *= 1000
							mDWphi(ind) *= 1000
						End If
						mWmax = Math.Max(mWmax, mW(Index, ind))
					Next
				End If
			End With
		Next
	End Sub
	''' <summary>
	''' Refreshes PCM heat capacities first. With BcapacW it then rebuilds mMt, adding water heat so
	''' that each element's ρc becomes ρc + W·cw, with W taken at the element's end node. Running
	''' after ScriviMatPcm lets this rebuild use the updated mC.
	''' </summary>
	Private Sub AggMt(ByVal Index As Integer)
		If IDpcm > 0 Then
			ScriviMatPcm(Index)
		End If
		If BcapacW = 1 Then
			mMt(0, 0) = (mRho(1) * mC(1) + mW(Index, 1) * cw) * mDeltaX(1) / 3
			mMt(0, 1) = (mRho(1) * mC(1) + mW(Index, 1) * cw) * mDeltaX(1) / 6
			For KpX As Integer = 1 To mNx - 1
				mMt(KpX, KpX) = ((mRho(KpX) * mC(KpX) + mW(Index, KpX) * cw) * mDeltaX(KpX) + (mRho(KpX + 1) * mC(KpX + 1) + mW(Index, KpX + 1) * cw) * mDeltaX(KpX + 1)) / 3
				mMt(KpX, KpX - 1) = (mRho(KpX) * mC(KpX) + mW(Index, KpX) * cw) * mDeltaX(KpX) / 6
				mMt(KpX, KpX + 1) = (mRho(KpX + 1) * mC(KpX + 1) + mW(Index, KpX + 1) * cw) * mDeltaX(KpX + 1) / 6
			Next
			mMt(mNx, mNx) = (mRho(mNx) * mC(mNx) + mW(Index, mNx) * cw) * mDeltaX(mNx) / 3
			mMt(mNx, mNx - 1) = (mRho(mNx) * mC(mNx) + mW(Index, mNx) * cw) * mDeltaX(mNx) / 6
		End If

	End Sub
	''' <summary>
	''' Refreshes conductances for step Index. With BcalcRse, only the two surface diagonals take
	''' the step's mhe and mhi. With BlambdaVar, each element's conductivity is re-evaluated by
	''' Bdina at its end node's temperature and capped humidity, stored in row Index of mLambda, and
	''' mKt is rebuilt in full.
	''' </summary>
	Private Sub AggKt(ByVal Index As Integer, ByVal T0() As Double, ByVal P0() As Double)
		' aggiorna la conducibilita'

		Dim PhiW As Double

		If BcalcRse = 1 Then
			mKt(0, 0) = mhe(Index) + mLambda(0, 1) / mDeltaX(1)
			mKt(mNx, mNx) = mLambda(0, mNx) / mDeltaX(mNx) + mhi(Index)
		End If
		If BlambdaVar = 1 Then
			Dim ind As Integer = 0
			For K As Integer = 0 To mParete.materiali.Count - 1
				With mParete.materiali(K)
					Select Case .CarDina.Bdina
						Case 0
							For i As Integer = 1 To .nX
								ind += 1
								mLambda(Index, ind) = .Lambda
								mLambdaMax = Math.Max(mLambda(Index, ind), mLambdaMax)
							Next
						Case 1
							For i As Integer = 1 To .nX
								ind += 1
								PhiW = P0(ind) / PressSat(T0(ind))
								If PhiW > 1 Then PhiW = 1
								mLambda(Index, ind) = .CarDina.LambdaProg(T0(ind), PhiW)
								mLambdaMax = Math.Max(mLambda(Index, ind), mLambdaMax)
							Next

						Case 2
							For i As Integer = 1 To .nX
								ind += 1
								PhiW = P0(ind) / PressSat(T0(ind))
								If PhiW > 1 Then PhiW = 1
								mLambda(Index, ind) = .CarDina.LambdaMis.V(T0(ind), PhiW)
								mLambdaMax = Math.Max(mLambda(Index, ind), mLambdaMax)
							Next

					End Select
				End With
			Next
			mLambda(Index, 0) = mLambda(Index, 1)
			mKt(0, 0) = mhe(Index) + mLambda(Index, 1) / mDeltaX(1)
			mKt(0, 1) = -mLambda(Index, 1) / mDeltaX(1)

			For KpX As Integer = 1 To mNx - 1
				mKt(KpX, KpX) = mLambda(Index, KpX) / mDeltaX(KpX) + mLambda(Index, KpX + 1) / mDeltaX(KpX + 1)
				mKt(KpX, KpX - 1) = -mLambda(Index, KpX) / mDeltaX(KpX)
				mKt(KpX, KpX + 1) = -mLambda(Index, KpX + 1) / mDeltaX(KpX + 1)
			Next
			mKt(mNx, mNx) = mLambda(Index, mNx) / mDeltaX(mNx) + mhi(Index)
			mKt(mNx, mNx - 1) = -mLambda(Index, mNx) / mDeltaX(mNx)
		End If

	End Sub

	''' <summary>
	''' Must follow any change to mMt or mKt. Inside PassoT it runs only when one of the switches
	''' that cause such changes is on.
	''' </summary>
	Private Sub AggMatT()
		' AGGIORNA LA MATRICE MATT CON DELTAT COSTANTE
		mMatT(0, 0) = mMt(0, 0) + mDeltaT * mKt(0, 0)
		mMatT(0, 1) = mMt(0, 1) + mDeltaT * mKt(0, 1)
		For KpX As Integer = 1 To mNx - 1
			mMatT(KpX, KpX) = mMt(KpX, KpX) + mDeltaT * mKt(KpX, KpX)
			mMatT(KpX, KpX - 1) = mMt(KpX, KpX - 1) + mDeltaT * mKt(KpX, KpX - 1)
			mMatT(KpX, KpX + 1) = mMt(KpX, KpX + 1) + mDeltaT * mKt(KpX, KpX + 1)
		Next
		mMatT(mNx, mNx) = mMt(mNx, mNx) + mDeltaT * mKt(mNx, mNx)
		mMatT(mNx, mNx - 1) = mMt(mNx, mNx - 1) + mDeltaT * mKt(mNx, mNx - 1)
	End Sub
	''' <summary>
	''' Shifts the current surface loads into row 0 and writes step Index's loads into row 1, which
	''' PassoT adds to the right-hand side.
	''' </summary>
	Private Sub CondContT(ByVal Index As Integer)
		'AGGIORNA LE CONDIZIONI AL CONTORNO TEMPORALI

		mBt(0, 0) = mBt(1, 0)
		mBt(1, 0) = mhe(Index) * mTe(Index)
		If mBrad = 1 Then
			mBt(1, 0) += Parete.SupEst.alpha * mRad(Index)
		End If
		If BPhiSky = 1 Then
			mBt(1, 0) -= mPhiSky(Index)
		End If

		mBt(0, mNx) = mBt(1, mNx)
		mBt(1, mNx) = mhi(Index) * mTi(Index)

	End Sub
	''' <summary>
	''' Same shift for vapour. PassoT also reads row 1 for the latent term, so this must run for the
	''' same step before PassoT.
	''' </summary>
	Private Sub CondContP(ByVal Index As Integer)
		'AGGIORNA LE CONDIZIONI AL CONTORNO TEMPORALI

		mBp(0, 0) = mBp(1, 0)
		mBp(1, 0) = mhpe(Index) * mPe(Index)

		mBp(0, mNx) = mBp(1, mNx)
		mBp(1, mNx) = mhpi * mPi(Index)

	End Sub
	''' <summary>
	''' Performs one implicit thermal step, solving (mMt + dt·mKt)·T1 = mMt·T(Index0) + dt·Bt. It
	''' returns T1 without storing it. P0 feeds the humidity-dependent conductivity and the latent
	''' term.
	''' </summary>
	Private Function PassoT(ByVal Index As Integer, ByVal Index0 As Integer, ByVal T0() As Double, ByVal P0() As Double) As Double()

		'QUESTE OPERAZIONI SONO FATTE SOLO SE NECESSARIO PER RISPARMIARE CPU

		'AGGIORNA I PARAMETRI TERMICI VARIABILI CON LA TEMPERATURA: MT, KT ER BT
		If BcapacW + IDpcm > 0 Then
			AggMt(Index)
		End If

		If BcalcRse + BlambdaVar > 0 Then
			AggKt(Index, T0, P0)

		End If
		If BcapacW + IDpcm + BcalcRse + BlambdaVar > 0 Then
			' CALCOLA LA MATRICE MT PER IL PASSO TEMPORALE CONSIDERATO
			AggMatT()
		End If

		' CALCOLA LE CONDIZIONI AL CONTORNO TEMPORALI
		CondContT(Index)
		'CALCOLA IL SISTEMA IN KT, RISOLVE E RISCRIVE IL VETTORE Theta IN Te1
		Dim ThetaN(mNx) As Double
		Dim PwT(mNx) As Double
		For m As Integer = 0 To mNx
			ThetaN(m) = mT(Index0, m)
		Next
		PwT = ProdMatVett(mMt, ThetaN)
		PwT(0) += mDeltaT * mBt(1, 0)
		PwT(mNx) += mDeltaT * mBt(1, mNx)
		' Adds dt·hwe·(mKp·P0 − mBp) to the right-hand side, that is, hwe times the residual of
		' the vapour balance at each node. This relies on mBp row 1 holding this step's loads,
		' which holds because Calcola calls PassoP before PassoT.
		If BcalLat = 1 Then
			'termine dovuto al flusso latente
			Dim T As Double()
			T = ProdMatVett(mKp, P0)
			For m As Integer = 0 To mNx
				PwT(m) += mDeltaT * hwe * T(m)
			Next
			PwT(0) -= mDeltaT * hwe * mBp(1, 0)
			PwT(mNx) -= mDeltaT * hwe * mBp(1, mNx)
		End If
		ThetaN = RisSLsimm(mMatT, PwT)

		Return ThetaN
	End Function
	''' <summary>
	''' Alternates the PCM heat-capacity update with a solve for step Index, writing each pass into
	''' mT(Index). It repeats until no node moves by more than 0.01 between passes.
	''' </summary>
	Private Sub PassoPCM(ByVal Index As Integer)
		'SIMULAZIONE DI UN PASSO TEMPORALE
		Dim DeltaV0 As Double = 10
		Dim Tol As Double = 0.01
		Dim xk0(mNx) As Double
		Dim xk1(mNx) As Double
		Dim PwT(mNx) As Double
		Do While DeltaV0 > Tol
			ScriviMatPcm(Index)
			For m As Integer = 0 To mNx
				xk0(m) = mT(Index - 1, m)
			Next
			PwT = ProdMatVett(mMatT, xk0)
			PwT(0) += mDeltaT * mBt(1, 0)
			PwT(mNx) += mDeltaT * mBt(1, mNx)

			xk0 = RisSLsimm(mMatT, PwT)
			For m As Integer = 0 To mNx
				xk1(m) = xk0(m)
			Next
			DeltaV0 = 0.0
			For m As Integer = 0 To mNx
				If DeltaV0 < Math.Abs(mT(Index, m) - xk1(m)) Then
					DeltaV0 = Math.Abs(mT(Index, m) - xk1(m))
				End If
				mT(Index, m) = xk1(m)
			Next

		Loop
	End Sub

	''' <summary>
	''' Dense product whose size is taken from the vector's length, so mat must be at least that
	''' large in both dimensions.
	''' </summary>
	Private Function ProdMatVett(ByRef mat As Double(,), ByRef vett As Double()) As Double()
		Dim n As Integer = vett.Length
		Dim res(n - 1) As Double
		For i As Integer = 0 To n - 1
			res(i) = 0.0
			For j As Integer = 0 To n - 1
				res(i) += mat(i, j) * vett(j)
			Next
		Next
		Return res
	End Function

	''' <summary>
	''' Derives the heat flux at every interface for every step, signed so that positive values mean
	''' heat moving from the outside toward the inside. It also tracks temperature and flux extremes
	''' and the ratio Uc = −flux/(Ti − Te). It then totals energy over the whole run.
	''' </summary>
	Private Sub CalcFlusso()

		mTmax = -10000.0
		mTmin = 10000.0
		mPhiMin = 10000.0
		mPhiMax = -10000.0
		For i As Integer = 0 To mNt
			mFlusso(i, 0) = mhe(i) * (mTe(i) - mT(i, 0))
			If mBrad = 1 Then
				mFlusso(i, 0) += Parete.SupEst.alpha * mRad(i)
			End If
			If BPhiSky = 1 Then
				mFlusso(i, 0) -= mPhiSky(i)
			End If


			mTmin = Math.Min(mT(i, 0), mTmin)
			mTmax = Math.Max(mT(i, 0), mTmax)
			mPhiMin = Math.Min(mFlusso(i, 0), mPhiMin)
			mPhiMax = Math.Max(mFlusso(i, 0), mPhiMax)

			For K As Integer = 1 To mNx
				' Rows of mLambda left unwritten by AggKt are 0, so the base conductivity from row
				' 0 is used instead.
				If mLambda(i, K) = 0 Then
					mFlusso(i, K) = -mLambda(0, K) * (mT(i, K) - mT(i, K - 1)) / mDeltaX(K)
				Else
					mFlusso(i, K) = -mLambda(i, K) * (mT(i, K) - mT(i, K - 1)) / mDeltaX(K)
				End If
				mTmin = Math.Min(mT(i, K), mTmin)
				mTmax = Math.Max(mT(i, K), mTmax)
				mPhiMin = Math.Min(mFlusso(i, K), mPhiMin)
				mPhiMax = Math.Max(mFlusso(i, K), mPhiMax)
			Next
			mFlusso(i, mNx + 1) = -mhi(i) * (mTi(i) - mT(i, mNx))
			For K As Integer = 0 To mNx + 1
				If mTi(i) = mTe(i) Then
					mUc(i, K) = 0.0
				Else
					' Example: Ti 20, Te 0 and an outward flux of −10 give Uc = 10/20 = 0.5. Equal
					' temperatures give 0 instead of a division by zero.
					mUc(i, K) = -mFlusso(i, K) / (mTi(i) - mTe(i))
				End If
			Next
			mPhiMin = Math.Min(mFlusso(i, Nx + 1), mPhiMin)
			mPhiMax = Math.Max(mFlusso(i, Nx + 1), mPhiMax)
		Next
		CalcEnergia(0, mNt)
	End Sub
	''' <summary>
	''' Totals energy over steps Iini..iFin as mDeltaT·flux/1000 at the exterior (index 0) and
	''' interior (index mNx+1), split into positive In, negative Out and net. It also averages the
	''' positive Uc values per interface into mUm. A caller can use it to total a sub-range after
	''' Calcola. Example: mDeltaT 3600 and a flux of 10 add 36.
	''' </summary>
	Public Sub CalcEnergia(ByVal Iini As Integer, ByVal iFin As Integer)
		If mFlusso Is Nothing = False Then
			mQeIn = 0.0
			mQiIn = 0.0
			mQeOut = 0.0
			mQiOut = 0.0
			mQe = 0.0
			mQi = 0.0
			' Both start at 0, so mUmin never rises above 0 and mUmax never falls below it.
			mUmax = 0.0
			mUmin = 0.0
			Dim n(mNx + 1) As Integer
			ReDim mUm(mNx + 1)
			For i As Integer = Iini To iFin
				If mFlusso(i, 0) > 0 Then
					mQeIn += mDeltaT * mFlusso(i, 0) / 1000
				Else
					mQeOut += mDeltaT * mFlusso(i, 0) / 1000
				End If
				mQe += mDeltaT * mFlusso(i, 0) / 1000
				If mFlusso(i, mNx + 1) > 0 Then
					mQiIn += mDeltaT * mFlusso(i, mNx + 1) / 1000
				Else
					mQiOut += mDeltaT * mFlusso(i, mNx + 1) / 1000
				End If
				mQi += mDeltaT * mFlusso(i, mNx + 1) / 1000
				For K As Integer = 0 To mNx + 1
					mUmin = Math.Min(mUmin, mUc(i, K))
					' Only positive Uc values enter the average; an interface without any keeps
					' mUm = 0.
					If mUc(i, K) > 0 Then
						mUmax = Math.Max(mUc(i, K), mUmax)
						mUm(K) += mUc(i, K)
						n(K) += 1
					End If
				Next
			Next

			For K As Integer = 0 To mNx + 1
				If n(K) > 0 Then
					mUm(K) /= n(K)
				End If
			Next
		End If
	End Sub
	''' <summary>
	''' This and the similar pass-through properties read and write the settings held by mParete
	''' rather than fields of this class.
	''' </summary>
	Public Property Alpha As Double
		Get
			Return mParete.SupEst.alpha
		End Get
		Set(ByVal value As Double)
			mParete.SupEst.alpha = value
		End Set
	End Property
	Public Property Brad As Byte
		Get
			Return mBrad
		End Get
		Set(ByVal value As Byte)
			mBrad = value
		End Set
	End Property
	Public Property BTskyMis As Byte
		Get
			Return mParete.CondEsterne.BTskyMis
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BTskyMis = value
		End Set
	End Property
	Public Property BVventOra As Byte
		Get
			Return mParete.CondEsterne.BVventOra
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BVventOra = value
		End Set
	End Property
	Public Property Vvent As Double
		Get
			Return mParete.CondEsterne.Vvent
		End Get
		Set(ByVal value As Double)
			mParete.CondEsterne.Vvent = value
		End Set
	End Property
	Public Property Eps As Double
		Get
			Return mParete.SupEst.Eps
		End Get
		Set(ByVal value As Double)
			mParete.SupEst.Eps = value
		End Set
	End Property
	Public Property EpsI As Double
		Get
			Return mEpsI
		End Get
		Set(ByVal value As Double)
			mEpsI = value
		End Set
	End Property
	Public Property Rse As Double
		Get
			Return mParete.Rse
		End Get
		Set(ByVal value As Double)
			mParete.Rse = value
		End Set
	End Property
	Public Property Rsi As Double
		Get
			Return mParete.Rsi
		End Get
		Set(ByVal value As Double)
			mParete.Rsi = value
		End Set
	End Property
	Public ReadOnly Property RseM As Double
		Get
			Return mRseM
		End Get
	End Property
	Public ReadOnly Property RsiM As Double
		Get
			Return mRsiM
		End Get
	End Property
	Public Property Tsky As Double
		Get
			Return mParete.CondEsterne.Tsky
		End Get
		Set(ByVal value As Double)
			mParete.CondEsterne.Tsky = value
		End Set
	End Property
	Public Property TsetH As Double
		Get
			Return mTsetH
		End Get
		Set(ByVal value As Double)
			mTsetH = value
		End Set
	End Property
	Public Property TsetC As Double
		Get
			Return mTsetC
		End Get
		Set(ByVal value As Double)
			mTsetC = value
		End Set
	End Property
	''' <summary>
	''' A user series (BclimaUte = 1) takes precedence and gives mode 2; otherwise the yearly flag
	''' supplies 0 or 1.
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
			Return mParete.CondEsterne.BcalcRse
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BcalcRse = value
		End Set
	End Property
	Public Property BPhiSky As Byte
		Get
			Return mParete.CondEsterne.BPhiSky
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BPhiSky = value
		End Set
	End Property
	Public ReadOnly Property PhiMin As Double
		Get
			Return mPhiMin
		End Get
	End Property
	Public ReadOnly Property PhiMax As Double
		Get
			Return mPhiMax
		End Get
	End Property
	Public ReadOnly Property Tmin As Double
		Get
			Return mTmin
		End Get
	End Property
	Public ReadOnly Property Tmax As Double
		Get
			Return mTmax
		End Get
	End Property
	Public ReadOnly Property Pmin As Double
		Get
			Return mPmin
		End Get
	End Property
	Public ReadOnly Property Pmax As Double
		Get
			Return mPmax
		End Get
	End Property
	Public ReadOnly Property PsatMax As Double
		Get
			Return mPsatMax
		End Get
	End Property
	Public ReadOnly Property Niter As Integer
		Get
			Return mNiter
		End Get
	End Property
	Public ReadOnly Property Nini As Integer
		Get
			Return mNini
		End Get
	End Property
	''' <summary>
	''' After construction, this updates mNt only in mode 1; ImpostaTe sets mNt again when Calcola
	''' runs.
	''' </summary>
	Public Property Nanni As Integer
		Get
			Return mNanni
		End Get
		Set(ByVal value As Integer)
			mNanni = value
			If TipoClima = 1 Then
				mNt = mNanni * 8760
			End If
		End Set
	End Property
	Public Property DataIni As Date
		Get
			Return mDataIni
		End Get
		Set(ByVal value As Date)
			' In yearly mode, mNini is recomputed to match the current start date.
			mDataIni = value
			If TipoClima = 1 Then
				mNini = DataToOra(mDataIni) - 24 'la prima ora è il dicembre dell'anno precedente
			End If
		End Set
	End Property
	''' <summary>
	''' indX ranges over 0..mNx+1, with interface 0 at the exterior surface.
	''' </summary>
	Default Public ReadOnly Property Flusso(ByVal indT As Integer, ByVal indX As Integer) As Double
		Get
			Return mFlusso(indT, indX)
		End Get
	End Property
	Public ReadOnly Property DeltaX(ByVal Index As Integer) As Double
		Get
			Return mDeltaX(Index)
		End Get
	End Property
	''' <summary>
	''' The new value becomes the step length at once only in mode 2; the constructor also copies it
	''' when non-zero.
	''' </summary>
	Public Property DeltaTute As Double
		Get
			Return mDeltaTute
		End Get
		Set(ByVal value As Double)
			mDeltaTute = value
			If TipoClima = 2 Then
				mDeltaT = mDeltaTute
			End If
		End Set
	End Property
	Public ReadOnly Property DeltaT As Double
		Get
			Return mDeltaT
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
	''' Relative humidity in percent, computed as 100·P/PressSat(T) at that step and node.
	''' </summary>
	Public ReadOnly Property UR(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
		Get
			Return 100 * mP(Index1, Index2) / PressSat(mT(Index1, Index2))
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
	Public ReadOnly Property Lambda(ByVal Index1 As Integer, ByVal Index2 As Integer) As Double
		Get
			Return mLambda(Index1, Index2)
		End Get
	End Property
	Public ReadOnly Property LambdaMax As Double
		Get
			Return mLambdaMax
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
	''' Surface temperatures are node 0 (exterior) and node mNx (interior) of the chosen step.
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
	''' <summary>
	''' A value set here is the requested element count for the next ImpostaX; after a run, reading
	''' it gives the actual count.
	''' </summary>
	Public Property Nx As Integer
		Get
			Return mNx
		End Get
		Set(ByVal value As Integer)
			mNx = value
		End Set
	End Property
	Public ReadOnly Property Nt As Integer
		Get
			Return mNt
		End Get
	End Property
	Public ReadOnly Property QeIn As Double
		Get
			Return mQeIn
		End Get
	End Property
	Public ReadOnly Property QiIn As Double
		Get
			Return mQiIn
		End Get

	End Property
	Public ReadOnly Property QeOut As Double
		Get
			Return mQeOut
		End Get
	End Property
	Public ReadOnly Property QiOut As Double
		Get
			Return mQiOut
		End Get

	End Property
	Public ReadOnly Property Qe As Double
		Get
			Return mQe
		End Get
	End Property
	Public ReadOnly Property Qi As Double
		Get
			Return mQi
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
	''' The reported value is capped at 10, just as Umin is floored at −10.
	''' </summary>
	Public ReadOnly Property Umax As Double
		Get
			Return Math.Min(mUmax, 10)
		End Get
	End Property
	Public ReadOnly Property Umin As Double
		Get
			Return Math.Max(mUmin, -10)
		End Get
	End Property
	Public ReadOnly Property Parete As ClsParetePan
		Get
			Return mParete
		End Get
	End Property
End Class
