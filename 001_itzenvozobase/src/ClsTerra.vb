''' <summary>Terreno: conduttività secondo il tipo (UNI EN ISO 13370, prospetto 1).</summary>
Public Class ClsTerreno
    Public Lambda As Double = 2
End Class

''' <summary>
''' Scambio termico attraverso il terreno (UNI EN ISO 13370): pavimento su terreno, piano interrato
''' (pavimento e pareti con profondità Z), pavimento su vespaio aerato.
''' </summary>
Public Class ClsTerra
    Public Muri As New List(Of ClsElemTerra)
    Public Pavimento As New ClsElemTerra
    Public PavSosp As New ClsElemTerra
    Public Terra As New ClsTerreno
    ''' <summary>Velocità del vento [m/s], 0 = media del clima; Eps aperture di ventilazione [m²/m]; Fw fattore di schermatura.</summary>
    Public Vvent, Eps As Double
    Public Fw As Double = 0.05
    Private mTipoTerr As Integer = 2, mTipoScherm As Byte = 1
    Private mB, mUpav, mUmuro As Double

    ''' <summary>1 argilla (λ 1,5), 2 sabbia o ghiaia (2,0), 3 roccia omogenea (3,5).</summary>
    Public Property TipoTerr As Integer
        Get
            Return mTipoTerr
        End Get
        Set(value As Integer)
            mTipoTerr = value
            If value >= 1 And value <= 3 Then Terra.Lambda = {1.5, 2.0, 3.5}(value - 1)
        End Set
    End Property
    ''' <summary>0 protetto (fw 0,02), 1 medio (0,05), 2 esposto (0,10).</summary>
    Public Property TipoScherm As Byte
        Get
            Return mTipoScherm
        End Get
        Set(value As Byte)
            mTipoScherm = value
            If value <= 2 Then Fw = {0.02, 0.05, 0.1}(value)
        End Set
    End Property
    Public ReadOnly Property P As Double
        Get
            Return If(Muri.Any, Muri(0).P, 0)
        End Get
    End Property
    Public ReadOnly Property Z As Double
        Get
            Return If(Muri.Any, Muri(0).Z, 0)
        End Get
    End Property
    ''' <summary>Dimensione caratteristica B' = A / (0,5·P).</summary>
    Public ReadOnly Property B As Double
        Get
            Return mB
        End Get
    End Property
    ''' <summary>Ventilazione del vespaio: 1450·ε·v·fw [W/mK].</summary>
    Public ReadOnly Property Hv As Double
        Get
            Dim v As Double = Vvent
            If v = 0 AndAlso ZenvozoIO.Prog IsNot Nothing AndAlso ZenvozoIO.Prog.Clima IsNot Nothing Then v = ZenvozoIO.Prog.Clima.VventM
            Return 1450 * Eps * v * Fw
        End Get
    End Property
    ''' <summary>Trasmittanza verso il terreno: orient &gt; 0 pareti interrate, altrimenti pavimento (su vespaio se ne ha la U).</summary>
    Public Function U(orient As Integer) As Double
        If orient > 0 Then Return mUmuro
        Return mUpav
    End Function

    ''' <summary>Calcola B', lo spessore equivalente del pavimento e le trasmittanze.</summary>
    Public Sub CalcLs()
        Dim lam As Double = Terra.Lambda, w As Double = If(Muri.Any, Muri(0).Spess, 0), zz As Double = Z
        Dim pav As ClsElemTerra = If(PavSosp.U > 0, PavSosp, Pavimento)
        mB = If(P > 0, pav.Area / (0.5 * P), 0)
        mUpav = 0 : mUmuro = 0
        If pav Is PavSosp Then
            ' vespaio: 1/U = 1/Uf + 1/(Ug + Ux), Ug su terreno con Rsi 0,17 e Rse 0,04
            Dim dg As Double = w + lam * (0.17 + 0.04)
            PavSosp.mD = dg
            If mB > 0 Then
                Dim ug As Double = Ufloor(lam, mB, dg, 0), ux As Double = Hv / mB
                mUpav = 1 / (1 / PavSosp.U + 1 / (ug + ux))
            End If
        ElseIf Pavimento.U > 0 Then
            Dim dt As Double = w + lam / Pavimento.U
            Pavimento.mD = dt
            If mB > 0 Then mUpav = Ufloor(lam, mB, dt, zz)
        End If
        If Muri.Any AndAlso Muri(0).U > 0 AndAlso zz > 0 Then
            Dim dw As Double = lam / Muri(0).U
            Dim dt As Double = Math.Min(Pavimento.mD, dw)
            mUmuro = 2 * lam / (Math.PI * zz) * (1 + 0.5 * dt / (dt + zz)) * Math.Log(zz / dw + 1)
        End If
    End Sub

    ''' <summary>Pavimento su terreno o interrato a profondità z (z = 0: pavimento su terreno).</summary>
    Private Shared Function Ufloor(lam As Double, b As Double, dt As Double, z As Double) As Double
        Dim d As Double = dt + z / 2
        If dt + z / 2 < b Then Return 2 * lam / (Math.PI * b + d) * Math.Log(Math.PI * b / d + 1)
        Return lam / (0.457 * b + d)
    End Function

    Public Function Clone() As ClsTerra
        Dim cp As ClsTerra = MemberwiseClone()
        cp.Muri = Muri.Select(Function(m) CType(m.Clone, ClsElemTerra)).ToList
        cp.Pavimento = Pavimento.Clone : cp.PavSosp = PavSosp.Clone
        cp.Terra = New ClsTerreno With {.Lambda = Terra.Lambda}
        Return cp
    End Function
End Class

''' <summary>Elemento a contatto col terreno (parete interrata, pavimento).</summary>
Public Class ClsElemTerra
    Inherits ClsPareteTermica
    ''' <summary>Perimetro esposto [m] e profondità del pavimento sotto il terreno [m].</summary>
    Public P, Z As Double
    Friend mD As Double

    ''' <summary>Spessore equivalente dt [m], calcolato da ClsTerra.CalcLs.</summary>
    Public ReadOnly Property D As Double
        Get
            Return mD
        End Get
    End Property

    ''' <summary>Prende trasmittanza e spessore dalla struttura di progetto.</summary>
    Public Sub FromPar(par As ClsPareteTermica)
        mU = par.U
        mSpess = par.Spess
    End Sub

    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim cp As ClsElemTerra = MyBase.CreaCopia
        cp.P = P : cp.Z = Z : cp.mD = mD
        Return cp
    End Function
End Class
