' Computes hourly outer-surface temperatures of a wall (mTsupEst), then a damped and time-shifted
' temperature (mTsupInt) and their U-weighted total (mQtot). It can also fit Alpha, and optionally
' Eps, to measured data by least squares. All inputs live in the shared ClsParetePan and its
' CondEsterne, so every setter below writes there and then reruns either the regression
' (CalcAlphaEpsRegr or CalcAlphaRegr) or CalcTe directly, keeping cached results in step with the
' settings. The regressions end by calling CalcTe with the fitted values. Disegna plots the cached
' arrays on a Chart and does not recompute them.
Imports System.Math
Imports it.zenvozo.base
Imports it.zenvozo.base.ZenvozoUtil
Imports System.Windows.Forms.DataVisualization.Charting
Public Class ClsTempEst
	''' <summary>
	''' Shared wall object; CondEsterne holds the flags, step counts and measured series read
	''' throughout.
	''' </summary>
	Private mParete As ClsParetePan
	''' <summary>
	''' Hourly outer-surface temperatures, 1-based, with index 0 copied from index NrStep at the end
	''' of CalcTe; it is resized by the constructor and the step and climate setters.
	''' </summary>
	Private mTsupEst(24) As Double
	''' <summary>
	''' Result of CalcTe's second pass: the 24-hour mean plus FaEst times the lagged deviation from
	''' that mean.
	''' </summary>
	Private mTsupInt(24) As Double
	''' <summary>
	''' Sum of Uest * mTsupInt over the computed hours, divided by 1000.
	''' </summary>
	Private mQtot As Double
	Private mAlphaC() As Double
	''' <summary>
	''' Fitted outputs: mAlphaRegr, mEpsRegr and mSQregr keep their previous values when a fit is
	''' skipped.
	''' </summary>
	Private mAlphaRegr As Double
	Private mSQregr As Double
	Private mEpsRegr As Double
	''' <summary>
	''' Average of the iterated kp over the main hours, filled only when BcalcRse = 1.
	''' </summary>
	Private mRseM As Double

	Default Public ReadOnly Property AlphaC(ByVal Index As Integer) As Double
		Get
			Return mAlphaC(Index)
		End Get
	End Property
	''' <summary>
	''' With BcalcAlpha = 1, changing Eps reruns the fit instead of CalcTe, since eps is part of the
	''' fitted model.
	''' </summary>
	Public Property Eps() As Double
		Get
			Return mParete.SupEst.Eps
		End Get
		Set(value As Double)
			mParete.SupEst.Eps = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public ReadOnly Property AlphaRegr() As Double
		Get
			Return mAlphaRegr
		End Get
	End Property
	Public ReadOnly Property EpsRegr() As Double
		Get
			Return mEpsRegr
		End Get
	End Property
	Public ReadOnly Property SQregr() As Double
		Get
			Return mSQregr
		End Get
	End Property
	Public ReadOnly Property Fa() As Double
		Get
			Return mParete.ParInerz.FaEst
		End Get
	End Property
	Public ReadOnly Property Phi() As Double
		Get
			Return mParete.ParInerz.PhiEst
		End Get
	End Property
	Public Property Orient() As Integer
		Get
			Return mParete.Orient
		End Get
		Set(value As Integer)
			mParete.Orient = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	Public Property Birr() As Boolean
		Get
			Return mParete.SupEst.bIrr
		End Get
		Set(value As Boolean)
			mParete.SupEst.bIrr = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	''' <summary>
	''' The getter returns SupEst.AlphaEq, not the SupEst.Alpha member the setter writes, and that
	''' getter value is what CalcTe receives.
	''' </summary>
	Public Property Alpha() As Double
		Get
			Return mParete.SupEst.AlphaEq
		End Get
		Set(value As Double)
			mParete.SupEst.Alpha = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	Public Property Bpig() As Byte
		Get
			Return mParete.SupEst.Bpig
		End Get
		Set(value As Byte)
			mParete.SupEst.Bpig = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	Public ReadOnly Property Uest() As Double
		Get
			Return mParete.Uest
		End Get
	End Property
	Public ReadOnly Property Qtot() As Double
		Get
			Return mQtot
		End Get
	End Property
	''' <summary>
	''' Reads the flags straight from CondEsterne, with the same branching as the BcalcAlpha and
	''' BcalcEps properties.
	''' </summary>
	Public Property Rse() As Double
		Get
			Return mParete.RseEst
		End Get
		Set(value As Double)
			mParete.RseEst = value
			If mParete.CondEsterne.BcalcAlpha = 1 Then
				If mParete.CondEsterne.BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If

		End Set
	End Property
	Public ReadOnly Property RseM() As Double
		Get
			Return mRseM
		End Get
	End Property
	Public ReadOnly Property TsupEst(ByVal Index As Integer) As Double
		Get
			Return mTsupEst(Index)
		End Get
	End Property
	Public ReadOnly Property TsupInt(ByVal Index As Integer) As Double
		Get
			Return mTsupInt(Index)
		End Get
	End Property
	''' <summary>
	''' Two-parameter least squares for alpha and eps over measured steps 1..NrStepUte, using the
	''' model qcnv ≈ alpha*qc + eps*qeps; index 0 of the measured series is ignored.
	''' </summary>
	Private Sub CalcAlphaEpsRegr()
		Dim qc() As Double
		Dim qeps() As Double
		Dim qcnv() As Double
		Dim s11, s12, s22 As Double
		Dim m0, m1 As Double
		Dim c0, c1 As Double
		Dim kCnv As Double
		Dim dTsky As Double
		ReDim qc(NrStepUte)
		ReDim qeps(NrStepUte)
		ReDim qcnv(NrStepUte)
		' Convective coefficient grows linearly with Vvent, e.g. Vvent = 2 gives 12.
		kCnv = 4.0 + 4.0 * Vvent
		dTsky = DeltaTsky
		For i = 1 To NrStepUte
			' With measured sky temperature, the difference is taken per step from measured air;
			' otherwise the constant DeltaTsky is used.
			If BTskyMis = 1 Then
				dTsky = TaeMis(i) - Tsky
			End If
			' With BcalcRse = 1 the balance is written in flux form (kCnv times the surface-air
			' difference); otherwise it is written in temperature form, scaled by Rse.
			If BcalcRse = 1 Then
				qc(i) = Imis(i)
				' 2.268E-07 equals 4 * 5.67E-08 (4 times the Stefan-Boltzmann constant);
				' temperatures are shifted to kelvin by adding 273.15.
				qeps(i) = 2.268E-07 * ((TaeMis(i) - TseMis(i)) - Fsky() * dTsky) * (TseMis(i) - -273.15) ^ 3
				qcnv(i) = kCnv * (TseMis(i) - TaeMis(i))
			Else
				qc(i) = Rse * Imis(i)
				qeps(i) = (-1) * Rse * 4.0 * 5.67E-08 * Fsky() * dTsky * (TseMis(i) - -273.15) ^ 3
				qcnv(i) = TseMis(i) - TaeMis(i)
			End If
			' Accumulates the symmetric 2x2 normal-equation matrix [s11 s12; s12 s22] and the
			' right side [m0 m1].
			s11 += qc(i) ^ 2
			s12 += qc(i) * qeps(i)
			s22 += qeps(i) ^ 2
			m0 += qc(i) * qcnv(i)
			m1 += qeps(i) * qcnv(i)
		Next i
		Dim mat(,) As Double
		Dim tn() As Double
		Dim tmp() As Double

		ReDim mat(1, 1)
		ReDim tn(1)

		mat(0, 0) = s11
		mat(0, 1) = s12
		mat(1, 0) = mat(0, 1)
		mat(1, 1) = s22

		tn(0) = m0
		tn(1) = m1
		' Skips the fit when all qc are zero; a Nothing result from Risolvi also leaves the old
		' results and arrays untouched.
		If mat(0, 0) <> 0.0 Then
			tmp = Risolvi(mat, tn)
			If Not tmp Is Nothing Then
				mAlphaRegr = tmp(0)
				mEpsRegr = tmp(1)
				' Recomputes the model with the fitted values so the residuals compare model and
				' measured surface temperatures step by step.
				CalcTe(mAlphaRegr, mEpsRegr)
				Dim qua As Double = 0.0
				For i = 1 To NrStepUte
					qua += (mTsupEst(i) - TseMis(i)) ^ 2
				Next
				' Square root of the summed squared residuals, divided by the step count.
				mSQregr = Sqrt(qua) / NrStepUte
			End If
		End If

	End Sub
	''' <summary>
	''' Solves mat * x = tn by Cholesky decomposition, overwriting the lower triangle of mat and the
	''' contents of tn in place.
	''' </summary>
	Private Function Risolvi(mat(,) As Double, tn() As Double) As Double()
		Dim n, i, j, k As Integer
		Dim somma As Double
		n = tn.Length
		'
		' Decomposizione L L Trasposta come:
		' parte Triangolare Superiore = Parte Triangolare Inferiore Trasposta
		'
		For i = 0 To n - 1
			' Builds L column by column: each off-diagonal entry subtracts the dot product of
			' earlier columns, then divides by the diagonal already computed.
			For j = 0 To i - 1
				somma = 0.0
				For k = 0 To j - 1
					somma += mat(i, k) * mat(j, k)
				Next k
				' A zero pivot shows an OK/Cancel box: Cancel returns Nothing, while OK goes on
				' and divides by zero, giving Infinity or NaN.
				If mat(j, j) = 0.0 Then
					If MessageBox.Show(j & " - " & somma, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then
						Return Nothing
					End If
				End If
				mat(i, j) = (mat(i, j) - somma) / mat(j, j)
			Next j
			somma = 0.0
			For k = 0 To i - 1
				somma += mat(i, k) * mat(i, k)
			Next
			' A negative value under the root means the matrix is not positive definite; choosing
			' OK continues and Sqrt yields NaN.
			If (mat(i, i) - somma) < 0 Then
				If MessageBox.Show(i & "-" & somma, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then
					Return Nothing
				End If
			End If
			mat(i, i) = Sqrt(mat(i, i) - somma)
		Next i
		'
		' Sostituzione ALL b = c
		'
		For i = 0 To n - 1
			' Forward substitution solves L y = tn, storing y back into tn.
			somma = 0.0
			For k = 0 To i - 1
				somma += mat(i, k) * tn(k)
			Next k
			If mat(i, i) = 0.0 Then
				If MessageBox.Show(i & "-" & somma, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then
					Return Nothing
				End If
			End If
			tn(i) = (tn(i) - somma) / mat(i, i)
		Next i
		'
		' Sostituzione LLAV =C
		'
		For i = n - 1 To 0 Step -1
			somma = 0.0
			For k = i + 1 To n - 1
				somma += mat(k, i) * tn(k)
			Next k
			If mat(i, i) = 0.0 Then
				If MessageBox.Show(i & "-" & somma, "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then
					Return Nothing
				End If
			End If
			tn(i) = (tn(i) - somma) / mat(i, i)
		Next i
		' Returns the caller's tn array itself, now holding the solution.
		Risolvi = tn
	End Function
	''' <summary>
	''' One-parameter least squares for alpha with eps fixed: alpha = sum(qc*qcnv) / sum(qc^2).
	''' </summary>
	Private Sub CalcAlphaRegr()
		Dim qc() As Double
		Dim qcnv() As Double
		Dim m2, m0 As Double
		Dim dTsky As Double

		ReDim qc(NrStepUte)
		ReDim qcnv(NrStepUte)

		dTsky = DeltaTsky
		For i = 1 To NrStepUte
			If BTskyMis = 1 Then
				dTsky = TaeMis(i) - Tsky
			End If
			qc(i) = Rse * Imis(i)
			qcnv(i) = (TseMis(i) - TaeMis(i)) + Rse * 4 * Eps * 5.67E-08 * Fsky() * dTsky * (TseMis(i) - -273.15) ^ 3
			m2 += qc(i) ^ 2
			m0 += qc(i) * qcnv(i)
		Next i
		' E.g. qc = [10, 20] and qcnv = [6, 12] give m0 = 300 and m2 = 500, so alpha = 0.6; with
		' m2 = 0 the previous alpha is kept.
		If m2 <> 0.0 Then mAlphaRegr = m0 / m2
		CalcTe(mAlphaRegr, Eps)
		Dim qua As Double = 0.0
		For i = 1 To NrStepUte
			qua += (mTsupEst(i) - TseMis(i)) ^ 2
		Next
		mSQregr = Sqrt(qua) / NrStepUte
	End Sub
	''' <summary>
	''' Two passes: first the hourly surface temperature from air temperature, irradiance and sky
	''' loss, then the damped, lagged value and the total.
	''' </summary>
	Public Sub CalcTe(ByVal al As Double, ByVal ep As Double, Optional ByVal dataInizio As DateTime = #1/1/2015#, Optional ByVal dataFine As DateTime = #12/31/2015#)
		Dim tePrec As Double
		Dim teEst As Double
		Dim j As Integer
		Dim dTsky As Double
		Dim kp As Double
		Dim kCnv As Double
		Dim hRad As Double
		Dim eps1 As Double = 0.1
		Dim clima As ClsClimaOra
		Dim dataOrgClima As DateTime
		Dim oraIni As Integer, oraFin As Integer, numOre As Integer
		Dim teOra As Double
		Dim irr As Double

		' Annual mode reads hourly data through ClsClimaOra, so Prog.Clima must be that type
		' there.
		clima = TryCast(modPan.Prog.Clima, ClsClimaOra)

		dataOrgClima = #1/1/2014#

		' Hours counted from the climate origin; the default year gives oraIni = 8760 + 1 = 8761
		' and oraFin = 17496 + 24 = 17520, i.e. 8760 hours.
		oraIni = CInt((dataInizio - dataOrgClima).TotalHours) + 1
		oraFin = CInt((dataFine - dataOrgClima).TotalHours) + 24
		' Daily mode works on a single 24-hour day.
		If BclimaAnno = 0 Then
			oraIni = 1
			oraFin = 24
		End If
		numOre = oraFin - oraIni + 1

		'
		'Inizializzazioni
		'
		kp = Rse
		If BcalcRse = 1 Then
			mRseM = 0.0
		End If
		' Same convective coefficient as the regression; in annual mode BVventOra replaces it hour
		' by hour.
		kCnv = 4.0 + 4.0 * Vvent

		Dim iniziale As Integer
		' Annual mode starts 24 hours early so the moving mean and lag in the second pass find
		' filled values.
		If BclimaAnno = 1 Then
			iniziale = oraIni - 24
		Else
			iniziale = oraIni
		End If

		For h = iniziale To oraFin
			Dim hh As Integer
			' Folds any hour count onto 1..8760, e.g. h = 8761 maps to 1 and 17520 to 8760.
			hh = (h - 1) Mod 8760 + 1
			If BclimaAnno = 1 Then
				teOra = clima.TeOra(hh)
				irr = If(mParete.SupEst.bIrr, clima.RadVora(hh, mParete.Orient), 0.0)
				If BVventOra = 1 Then
					kCnv = 4.0 + 4.0 * clima.VventOra(hh)
				End If
			Else
				teOra = modPan.Prog.Clima.TempOraEst(hh)
				irr = If(mParete.SupEst.bIrr, modPan.Prog.Clima.IrrOra(hh, mParete.Orient), 0.0)
			End If
			dTsky = If(BTskyMis = 1, teOra - Tsky, DeltaTsky)
			' Initial guess with kp carried from the previous hour; e.g. teOra 10, kp 0.04, al
			' 0.6, irr 500 gives 22.
			teEst = teOra + kp * al * irr
			' Fixed-point loop, because hRad depends on the surface temperature being solved; it
			' stops when the change drops below 0.1 or after 101 passes.
			If BPhiSky Or BcalcRse = 1 Then
				j = 0
				Do
					j += 1
					tePrec = teEst
					hRad = 4.0 * ep * 5.67E-08 * (tePrec - -273.15) ^ 3
					If BcalcRse = 1 Then
						' With BcalcRse = 1 the surface resistance is recomputed as 1/(hRad +
						' kCnv) instead of using the fixed Rse.
						kp = 1.0 / (hRad + kCnv)
					End If
					teEst = teOra + kp * (al * irr - If(BPhiSky, hRad * Fsky() * dTsky, 0.0))
				Loop Until (Abs(teEst - tePrec) < eps1 Or j > 100)
			End If
			mTsupEst(hh) = teEst
			' Lead-in hours are excluded, so mRseM averages kp over exactly numOre hours.
			If h >= oraIni And BcalcRse = 1 Then
				mRseM += kp
			End If
		Next
		If BcalcRse = 1 Then
			mRseM /= numOre
		End If


		Dim h1 As Integer
		' The lag in whole hours, rounded half away from zero, e.g. 7.5 becomes 8.
		h1 = CInt(Round(mParete.ParInerz.PhiEst, MidpointRounding.AwayFromZero))
		mQtot = 0.0
		Dim somma0 As Double = 0.0

		If BclimaAnno = 0 Then
			' Daily mode uses one mean over elements 1..24 for every hour.
			somma0 = mTsupEst.Skip(1).Take(24).Average()
		End If

		For h = oraIni To oraFin
			Dim hh As Integer
			hh = (h - 1) Mod 8760 + 1
			Dim somma As Double = 0.0, He As Integer
			If BclimaAnno = 1 Then
				' Annual mean over the 24 hours before h, not including h, wrapped onto 1..8760.
				For j = 1 To 24
					somma += mTsupEst((h - j - 1) Mod 8760 + 1)
				Next
				somma /= 24
			Else
				somma = somma0
			End If
			' Index of the hour h1 steps earlier; VB Mod keeps the sign, so a negative difference
			' would give an index below 1.
			He = (h - h1 - 1) Mod 8760 + 1
			' Daily wrap, e.g. h = 3 and h1 = 8 give He = 19 from the same day.
			If BclimaAnno = 0 AndAlso (h - h1) < 1 Then
				He = (h - h1 + 24)
			End If
			mTsupInt(hh) = somma + mParete.ParInerz.FaEst * (mTsupEst(He) - somma)
			mQtot += mParete.Uest * mTsupInt(hh)
		Next
		mQtot /= 1000

		' Index 0 mirrors the last step, so readers starting at 0, like the daily chart loop or
		' ora = 0 in Disegna, see the wrapped value.
		mTsupEst(0) = mTsupEst(NrStep)
		mTsupInt(0) = mTsupInt(NrStep)
	End Sub

	''' <summary>
	''' Sizes the arrays for the current mode and fills the results at once, so the getters are
	''' valid right after construction.
	''' </summary>
	Public Sub New(ByRef pa As ClsParetePan)
		mParete = pa
		If NrStepUte > 0 Then
			ReDim Preserve mAlphaC(NrStepUte)
			ReDim Preserve mTsupEst(NrStepUte)
		End If
		' Direct computation unless measured climate is used and alpha is being fitted.
		If BclimaUte = 0 OrElse BcalcAlpha = 0 Then
			ReDim Preserve mTsupEst(NrStep)
			ReDim Preserve mTsupInt(NrStep)
			CalcTe(Alpha, Eps)
		Else
			' The fit reads mTsupEst up to NrStepUte while CalcTe writes up to NrStep, so the
			' array covers both.
			ReDim Preserve mTsupEst(Max(NrStep, NrStepUte))
			ReDim Preserve mTsupInt(NrStep)
			If BcalcEps = 1 Then
				CalcAlphaEpsRegr()
			Else
				CalcAlphaRegr()
			End If
		End If
	End Sub
	Public Property TaeMis(ByVal Index As Integer) As Double
		Get
			Return mParete.CondEsterne.TaeMis(Index)
		End Get
		Set(value As Double)
			mParete.CondEsterne.TaeMis(Index) = value
		End Set
	End Property
	Public Property TseMis(ByVal Index As Integer) As Double
		Get
			Return mParete.CondEsterne.TseMis(Index)
		End Get
		Set(value As Double)
			mParete.CondEsterne.TseMis(Index) = value
		End Set
	End Property
	Public Property Imis(ByVal Index As Integer) As Double
		Get
			Return mParete.CondEsterne.Imis(Index)
		End Get
		Set(value As Double)
			mParete.CondEsterne.Imis(Index) = value
		End Set
	End Property

	''' <summary>
	''' Factor on the sky temperature difference: 0 for negative Orient, 1 for 0 or 1, 0.5 above 1.
	''' </summary>
	Private Function Fsky() As Double
		If mParete.Orient < 0 Then
			Fsky = 0
		ElseIf mParete.Orient > 1 Then
			Fsky = 0.5
		Else
			Fsky = 1
		End If
	End Function
	Public Property DeltaTsky() As Double
		Get
			Return mParete.CondEsterne.DeltaTsky
		End Get
		Set(value As Double)
			mParete.CondEsterne.DeltaTsky = value
		End Set
	End Property
	Public Property NrStepUte() As Integer
		Get
			Return mParete.CondEsterne.NrStepUte
		End Get
		Set(value As Integer)
			mParete.CondEsterne.NrStepUte = value
			' Grows the arrays with the new measured-step count before the recomputation indexes
			' them.
			ReDim Preserve mAlphaC(NrStepUte)
			ReDim Preserve mTsupEst(Max(NrStepUte, NrStep))
			If BcalcAlpha = 1 Then
				If mParete.CondEsterne.BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public ReadOnly Property NrStep() As Integer
		Get
			Return mParete.CondEsterne.NrStep
		End Get
	End Property

	Public Property BclimaUte() As Byte
		Get
			Return mParete.CondEsterne.BclimaUte
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BclimaUte = value
			' Resizes both arrays to NrStep before recomputing, since switching mode changes how
			' many steps are filled.
			ReDim Preserve mTsupEst(NrStep)
			ReDim Preserve mTsupInt(NrStep)
			If BclimaUte = 0 OrElse BcalcAlpha = 0 Then
				CalcTe(Alpha, Eps)
			Else
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			End If
		End Set
	End Property
	Public Property BclimaAnno() As Byte
		Get
			Return mParete.CondEsterne.BclimaAnno
		End Get
		Set(ByVal value As Byte)
			mParete.CondEsterne.BclimaAnno = value
			' Annual and daily modes fill different index ranges, so the arrays are resized before
			' CalcTe runs.
			ReDim Preserve mTsupEst(NrStep)
			ReDim Preserve mTsupInt(NrStep)
			CalcTe(Alpha, Eps)
		End Set
	End Property

	Public Property BcalcAlpha() As Byte
		Get
			Return mParete.CondEsterne.BcalcAlpha
		End Get
		Set(value As Byte)
			mParete.CondEsterne.BcalcAlpha = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public Property BcalcEps() As Byte
		Get
			Return mParete.CondEsterne.BcalcEps
		End Get
		Set(value As Byte)
			mParete.CondEsterne.BcalcEps = value
			' Runs a fit regardless of BcalcAlpha.
			If BcalcEps = 1 Then
				CalcAlphaEpsRegr()
			Else
				CalcAlphaRegr()
			End If
		End Set
	End Property
	Public Property BTskyMis() As Byte
		Get
			Return mParete.CondEsterne.BTskyMis
		End Get
		Set(value As Byte)
			mParete.CondEsterne.BTskyMis = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public Property BPhiSky() As Boolean
		Get
			Return mParete.CondEsterne.BPhiSky
		End Get
		Set(value As Boolean)
			mParete.CondEsterne.BPhiSky = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	Public Property Vvent() As Double
		Get
			Return mParete.CondEsterne.Vvent
		End Get
		Set(value As Double)
			mParete.CondEsterne.Vvent = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public Property Tsky() As Double
		Get
			Return mParete.CondEsterne.Tsky
		End Get
		Set(value As Double)
			mParete.CondEsterne.Tsky = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public Property BcalcRse() As Byte
		Get
			Return mParete.CondEsterne.BcalcRse
		End Get
		Set(value As Byte)
			mParete.CondEsterne.BcalcRse = value
			If BcalcAlpha = 1 Then
				If BcalcEps = 1 Then
					CalcAlphaEpsRegr()
				Else
					CalcAlphaRegr()
				End If
			Else
				CalcTe(Alpha, Eps)
			End If
		End Set
	End Property
	Public Property BVventOra() As Byte
		Get
			Return mParete.CondEsterne.BVventOra
		End Get
		Set(value As Byte)
			mParete.CondEsterne.BVventOra = value
			CalcTe(Alpha, Eps)
		End Set
	End Property
	''' <summary>
	''' Plots air, outer-surface and damped temperatures, choosing axis labels by mode and date
	''' span.
	''' </summary>
	Public Sub Disegna(ByRef chart As Chart, ByVal dtini As Date, ByVal dtFin As Date)
		' Chart area, legend and the three named series are created only once; later calls reuse
		' them.
		If Not chart.ChartAreas.Cast(Of ChartArea).Any Then
			Dim area As ChartArea
			area = New ChartArea
			With area
				.CursorY.IsUserEnabled = True
				.CursorY.IsUserSelectionEnabled = True
				.CursorY.IntervalType = DateTimeIntervalType.Number
				.CursorX.IsUserEnabled = True
				.CursorX.IsUserSelectionEnabled = True
				.CursorX.IntervalType = DateTimeIntervalType.Hours
				With .AxisY
					.Title = "[°C]"
					.TitleAlignment = StringAlignment.Far
					.IntervalType = DateTimeIntervalType.Number
					.Interval = 10
					.MajorGrid.LineColor = Color.Gray
					.MajorGrid.LineDashStyle = ChartDashStyle.Solid
				End With

				With .AxisX
					.TitleAlignment = StringAlignment.Far
					.IntervalType = DateTimeIntervalType.Hours
					.MajorGrid.Enabled = False
				End With

				chart.ChartAreas.Add(area)
			End With
			'
			'Aggiunge la legenda
			'
			chart.Legends.Add(New Legend() With {.Docking = Docking.Bottom, .LegendStyle = LegendStyle.Row})
			'
			'Disegna le serie

			With chart.Series
				AddSerie(chart, "serieTempOraEst", Color.Black, "Temperatura dell'aria esterna", 2, ChartDashStyle.Solid)
				AddSerie(chart, "serieTsupEst", Color.Red, "Temperatura superficiale esterna", 2, ChartDashStyle.Solid)
				AddSerie(chart, "serieTsupInt", Color.Green, "Temperatura attenuata", 2, ChartDashStyle.Solid)
			End With
		End If
		' Points are cleared on each call so repeated drawing does not pile up series data.
		chart.Series.ToList.ForEach(Sub(serie As Series)
										serie.Points.Clear()
									End Sub)
		' Measured mode plots the measured series and the computed surface temperature against the
		' step number 0..NrStep-1.
		If BclimaUte = 1 Then
			'
			'Disegna le serie
			'
			For j = 0 To NrStep - 1
				chart.Series("serieTempOraEst").Points.AddXY(j, TaeMis(j))
				chart.Series("serieTsupEst").Points.AddXY(j, TseMis(j))
				chart.Series("serieTsupInt").Points.AddXY(j, TsupEst(j))
			Next
		Else
			'
			'Imposta gli assi
			'
			With chart.ChartAreas(0)
				' Bounds rounded outward to multiples of 10, e.g. 3.7..41.2 becomes 0..50.
				.AxisY.Minimum = Math.Floor(Enumerable.Range(0, NrStep).Min(Function(i) TsupEst(i)) / 10) * 10
				.AxisY.Maximum = Math.Ceiling(Enumerable.Range(0, NrStep).Max(Function(i) TsupEst(i)) / 10) * 10
				With .AxisX
					.Minimum = dtini.ToOADate
					.Maximum = dtFin.AddDays(1).ToOADate
					.MajorGrid.Enabled = False
					.CustomLabels.Clear()
					.StripLines.Clear()
					If BclimaAnno = 1 Then
						Dim clima As ClsClimaOra
						' Month labels when the span crosses a month or year, day labels when it
						' spans days, hour ticks otherwise.
						If dtFin.Month > dtini.Month OrElse dtFin.Year > dtini.Year Then
							.Title = "[Mesi]"
							.Interval = 24
							Dim start As DateTime = New DateTime(dtini.Year, dtini.Month, 1)
							Do While start <= dtFin
								Dim fine = start.AddMonths(1)
								.CustomLabels.Add(start.ToOADate, fine.ToOADate, StrConv(start.ToString("MMMM"), vbProperCase))
								.StripLines.Add(New StripLine() With {.IntervalOffset = start.ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
								start = fine
							Loop
							.StripLines.Add(New StripLine() With {.IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
						ElseIf dtFin.Day > dtini.Day Then
							.Title = "[Giorni]"
							.Interval = 24
							Dim start As DateTime = dtini
							Do While start <= dtFin.AddDays(1)
								.CustomLabels.Add(start.ToOADate, start.AddDays(1).ToOADate, String.Format("{0}/{1}", start.Day.ToString("00"), start.Month.ToString("00")))
								.StripLines.Add(New StripLine() With {.IntervalOffset = start.ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
								start = start.AddDays(1)
							Loop
							.StripLines.Add(New StripLine() With {.IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
						Else
							.Title = "[Ore]"
							.Interval = 1
							.MajorGrid.Enabled = True
							.MajorGrid.LineColor = Color.Gray
							.LabelStyle.Format = "HH"
						End If

						'
						'Disegna le serie
						'
						Dim oraCorr As Integer
						Dim d As DateTime
						clima = TryCast(modPan.Prog.Clima, ClsClimaOra)
						' Starts 24 steps before the hour of dtini and draws 24 points per day
						' through dtFin plus one day.
						oraCorr = DataToOra(dtini) - 24

						d = dtini
						Do While d <= dtFin.AddDays(1)
							For i = 1 To 24
								Dim ora As Integer
								' Folds onto 0..8759; 0 reads the index-0 copy of the last hour.
								ora = oraCorr Mod 8760
								chart.Series("serieTempOraEst").Points.AddXY(d.AddHours(i - 1).ToOADate, clima.TeOra(ora))
								chart.Series("serieTsupEst").Points.AddXY(d.AddHours(i - 1).ToOADate, TsupEst(ora))
								chart.Series("serieTsupInt").Points.AddXY(d.AddHours(i - 1).ToOADate, TsupInt(ora))
								oraCorr += 1
							Next
							d = d.AddDays(1)
						Loop
					Else
						.Minimum = dtini.ToOADate
						.Maximum = dtini.AddDays(1).ToOADate
						.Title = "[Ore]"
						.Interval = 1
						.MajorGrid.Enabled = True
						.MajorGrid.LineColor = Color.Gray
						.LabelStyle.Format = "HH"
						'
						'Disegna le serie
						Dim d As DateTime = dtini
						' Runs once, drawing hours 0..24 of the single day, so the first and last
						' points show the same wrapped value.
						Do While d < dtini.AddDays(1)
							For i = 0 To 24
								chart.Series("serieTempOraEst").Points.AddXY(d.AddHours(i).ToOADate, modPan.Prog.Clima.TempOraEst(i))
								chart.Series("serieTsupEst").Points.AddXY(d.AddHours(i).ToOADate, TsupEst(i))
								chart.Series("serieTsupInt").Points.AddXY(d.AddHours(i).ToOADate, TsupInt(i))
							Next
							d = d.AddDays(1)
						Loop
					End If
				End With
			End With

		End If
	End Sub
End Class
