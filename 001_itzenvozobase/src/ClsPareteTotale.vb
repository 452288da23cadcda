' Models one opaque wall: its layer list, nine surface areas, colour and thermal-bridge settings,
' and the steady and periodic thermal values derived from the layers. Setting the orientation or
' the exterior boundary type runs CalcRs, which reruns CalcTot when layers exist. CalcTot fills
' resistance, U, thickness and mass, pushes U into the shared condSup object and, for
' ground-contact boundaries, into its ground model. CalcF must follow CalcTot because it reads the
' current U. The constructor always creates condSup, and the resistance, orientation and
' absorption code all read it.
Imports System.Collections.ObjectModel

Public Class ClsPareteTotale
    Public indTipo, indDB, indSpess As Integer
#Region "costruttore e clone"
    ''' <summary>
    ''' condSup is created even when cli is Nothing, but clima and ombre are then left Nothing.
    ''' Clone passes the same climate, so a copy of a wall that has shading always gets its own
    ''' shading object to copy the angles into.
    ''' </summary>
    Sub New(ByRef cli As ClsClima)
        condSup = New ClsCondSup(cli)
        If Not cli Is Nothing Then
            clima = cli
            ombre = New ClsOmbre(clima, 0)
        End If
    End Sub
    ''' <summary>
    ''' Deep copy: the surface conditions and each layer are cloned rather than shared, then the
    ''' derived values are recomputed from the copied layers.
    ''' </summary>
    Public Function Clone() As ClsPareteTotale
        Dim ris As New ClsPareteTotale(clima)
        With ris
            .tipoDato = Me.tipoDato
            .indTipo = Me.indTipo
            .indDB = Me.indDB
            .indSpess = Me.indSpess
            ' Goes through the property, so the copy's Fpte and MaggPte are rebuilt from the index
            ' rather than copied.
            .IndPte = Me.mIndPte
            .Spess = Me.mSpess
            .descr = Me.descr
            .descrDett = Me.descrDett
            .cat = Me.cat
            .azienda = Me.azienda
            .file = Me.file
            ' The U setter also recomputes condSup.Up, but on the condSup that is replaced a few
            ' lines below.
            .U = Me.mU
            .ChiInt = Me.mChiInt
            .ChiEst = Me.mChiEst
            .bInt = Me.bInt
            .bChius = Me.bChius
            ' IndCol is set before Alpha because the IndCol setter overwrites alpha with 0.3, 0.6
            ' or 0.9. Assigning Alpha afterwards keeps an explicitly set value.
            .IndCol = Me.IndCol
            .Alpha = Me.mAlpha
            .Eps = Me.mEps
            .bIrr = Me.bIrr
            .YieEst = Me.mYieEst
            For ii As Integer = 0 To 8
                ' Each assignment goes through the Area property, which resums AreaTot over all
                ' nine slots.
                .Area(ii) = Me.mArea(ii)
            Next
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
            ' Setting BsupE runs CalcRs on the copy. The copy has no layers yet, so CalcTot does
            ' not run. Rse and Rsi are assigned right after so the original's surface resistances
            ' win over whatever CalcRs produced.
            .BsupE = Me.condSup.BsupE
            .Rse = Me.mRse
            .mRsi = Me.mRsi

            Dim mC As ClsMateriale
            For Each mC In Me.materiali
                Dim mate As ClsMateriale = mC.Clone()
                .materiali.Add(mate)
            Next
            ' With layers, the copied U, Spess, ChiInt, ChiEst and YieEst are replaced by values
            ' recomputed from the cloned layers. Without layers, the copied values stay as they
            ' are.
            If .materiali.Count > 0 Then
                .CalcTot()
                .CalcF()
            End If
        End With
        ' Only months 1 to 12 are copied; slot 0 is left at its default.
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
    ''' <summary>
    ''' Each flag becomes 0 only when the total resistance is strictly above a positive minimum from
    ''' condSup. A minimum of zero or below, or a resistance at or below it, gives 1. For example,
    ''' with mRes 2.5 and ResMin80 1.8, mBmuffaSup is 0.
    ''' </summary>
    Public Sub VerCondSup()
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
    ''' <summary>
    ''' Product of absorptance, the area in slot Index, U and exterior surface resistance. For
    ''' example, 0.6 × 10 × 0.5 × 0.04 = 0.12.
    ''' </summary>
    Public Function Asol(ByVal Index As Integer) As Double
        'assorbimeto parete Cor rel  2017 per calcolo fattore solare medio pareti opache
        Dim u As Double
        u = Me.mAlpha * Me.mArea(Index) * mU * mRse
        Return u
    End Function
    ''' <summary>
    ''' Same product as Asol, but U is taken from the reference table for the given bAnno.
    ''' </summary>
    Public Function AsolRif(ByVal Index As Integer, bAnno As Byte) As Double
        Dim u, urif As Double
        ' Orientation 0 reads column 0, orientation -1 reads column 2, and any other orientation
        ' reads column 1.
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
    ''' <summary>
    ''' Like AsolRif, but always reads reference row 1 whatever the year.
    ''' </summary>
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
            ' Only 1, 2 and 3 change alpha; any other index keeps the current absorptance.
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
            ' Maps the bridge index to a percentage increase; unlisted indices give 0.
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
            ' For example, IndPte 2 gives MaggPte 15 and Fpte 1.15; an unlisted index gives Fpte
            ' 1.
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
    ''' <summary>
    ''' Index must be 0 to 8. Because the setter always resums all nine slots, AreaTot never drifts
    ''' from the stored areas.
    ''' </summary>
    Default Public Property Area(Index As Integer) As Double
        Set(value As Double)
            mArea(Index) = value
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
    ''' <summary>
    ''' Must run after the layers or surface resistances change and before CalcF, which uses the U
    ''' set here.
    ''' </summary>
    Public Sub CalcTot()
        ' Calcolo stazionario comune con ClsPareteTermica (CalcoliParete.Resistenze).
        Dim r = CalcoliParete.Resistenze(materiali, condSup.Orient, mRsi, mRse, mRsiEst, mRseEst)
        mRes = r.Res
        mResEst = r.ResEst
        mSpess = r.Spess
        mMassaSupInt = r.MassaSupInt
        mBvent = r.Bvent
        mCap = r.Cap
        mSpessFuoriInterc = r.SpessFuoriInterc
        If mRes = 0 Then
            mU = 0
        Else
            mU = 1 / mRes
        End If
        ' Up strips the exterior resistance from U. For example, Res 2.0 and Rse 0.04 give U 0.5
        ' and Up 1/(2 − 0.04) ≈ 0.510.
        condSup.Up = 1 / (1 / mU - mRse)
        If mResEst = 0 Then
            mUest = 0
        Else
            mUest = 1 / mResEst
        End If
        ' Boundaries 2 and 3 have a ground model that must see the new U.
        If condSup.BsupE = 2 Or condSup.BsupE = 3 Then
            AggControterra()
        End If
        mLungh = 1
        ' Length is at least 1 and at least three times the thickness. For example, Spess 0.4
        ' gives 1.2.
        If mLungh < 3 * mSpess Then mLungh = 3 * mSpess
        ' Any recalculation marks the wall as unsaved.
        bSalvato = False
    End Sub
    ''' <summary>
    ''' With boundary 2, a wall (orientation above 0) updates the first ground-contact wall's U and
    ''' thickness, and any other orientation updates the ground floor. Boundary 3 updates the
    ''' suspended floor.
    ''' </summary>
    Private Sub AggControterra()
        If condSup.BsupE = 2 Then
            Dim cont As ClsTerra = condSup.controTerra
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
            ' On a ground-contact boundary, a change of orientation zeroes every ground element
            ' first. This stops a value written for the old orientation from staying in the wrong
            ' element; CalcRs then lets CalcTot write the right one.
            If (condSup.BsupE = 2 Or condSup.BsupE = 3) And condSup.Orient <> value Then
                Dim cont As ClsTerra = condSup.controTerra
                cont.Muri(0).Spess = 0
                cont.Muri(0).U = 0
                cont.Pavimento.U = 0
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
            ' Keeps condSup.Up consistent with the new exterior resistance. With U 0 the result is
            ' 0, as in CalcTot.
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
            ' Setting U directly skips CalcTot, so Res and the ground model are not updated here.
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
        ' BsupE 0, 1 e 3: lato esterno come l'interno; 2 e 4: aria esterna o terreno; altri: Rse invariata.
        Dim bEst As Integer = If(condSup.BsupE <= 1 Or condSup.BsupE = 3, 0, If(condSup.BsupE = 2 Or condSup.BsupE = 4, 1, -1))
        ' After the surface resistances are recomputed, totals are rebuilt only when layers exist;
        ' an empty wall keeps its last U.
        CalcoliParete.CalcRs(condSup.Orient, bEst, mRsi, mRsiEst, mRse, mRseEst)
        If materiali.Count > 0 Then
            CalcTot()
        End If
    End Sub
    ''' <summary>
    ''' Counts the layers in materiali, not walls.
    ''' </summary>
    Public Function NrPareti() As Integer
        NrPareti = materiali.Count
    End Function
#End Region
    ''' <summary>
    ''' Starts true and is cleared by every CalcTot.
    ''' </summary>
    Public bSalvato As Boolean = True
#Region "materiali"
    ''' <summary>
    ''' Layer order is passed unchanged to both calculations, so reordering layers changes the
    ''' results.
    ''' </summary>
    Public materiali As New Collection(Of ClsMateriale)
    Private mMassaSupInt As Double
    Public ReadOnly Property MassaSupInt As Double
        Get
            Return mMassaSupInt
        End Get
    End Property
    Private mChiInt, mChiEst As Double
    Private mfEst, mPhiEst As Double
    ''' <summary>
    ''' Takes the U from the last CalcTot together with the four surface resistances, then copies
    ''' every periodic result (admittances, decrement, phase, heat capacities) into the fields
    ''' behind the read-only properties.
    ''' </summary>
    Public Sub CalcF()
        ' Catena UNI EN ISO 13786 comune con ClsPareteTermica (ClsParInerz).
        Dim p As New ClsParInerz
        p.Calcola(materiali, mU, mRsi, mRse, mRsiEst, mRseEst)
        mYie = p.Yie : mYieEst = p.YieEst : mf = p.Fa : mfEst = p.FaEst : mPhi = p.Phi : mPhiEst = p.PhiEst
        mYii = p.Yii : mYiiEst = p.YiiEst : mYee = p.Yee : mYeeEst = p.YeeEst
        mChiInt = p.ChiInt : mChiIntEst = p.ChiIntEst : mChiEst = p.ChiEst : mChiEstEst = p.ChiEstEst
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
