''' <summary>
''' Holds one wall interface: its equivalent air thickness Sd accumulated from the exterior, the
''' resistance and thickness of the sub-layer ending at it, and hourly arrays of temperature, vapour
''' pressure and condensate that the hourly solver fills and the charts read.
''' </summary>
Public Class ClsInterfaccia
  Public Sd As Double, Res As Double, spess As Double
  Public bMuVar As Byte
  Public indMat As Integer
  Public pCond As Byte = 0
  Public bCond As Boolean = False
  Protected mTemp() As Double, mPress() As Double
  Private mPressS() As Double
  Protected mMa() As Double
  Private mGc() As Double
  Public t1 As Byte
  Private mNt, mAnni As Integer
  ''' <summary>
  ''' Every array gets one extra slot (index 0), which holds the starting state; Ma and Gc get nt *
  ''' an + 1 slots, e.g. 8761 for 8760 hours and one year.
  ''' </summary>
  Sub New(ByVal nt As Integer, ByVal an As Integer)
    mNt = nt
    mAnni = an
    ReDim mTemp(mNt), mPress(mNt), mPressS(mNt), mMa(mNt * mAnni), mGc(mNt * mAnni)
  End Sub
  ''' <summary>
  ''' Peak over the whole Ma array, slot 0 included.
  ''' </summary>
  Public ReadOnly Property MaMax As Double
    Get
      MaMax = mMa.Max
    End Get
  End Property
  Default Public Overridable Property Temp(ByVal Index As Integer) As Double
    Get
      Temp = Me.mTemp(Index)
    End Get
    Set(ByVal Value As Double)
      Me.mTemp(Index) = Value
    End Set
  End Property
  Public Overridable Property Press(ByVal Index As Integer) As Double
    Get
      Press = Me.mPress(Index)
    End Get
    Set(ByVal Value As Double)
      Me.mPress(Index) = Value
    End Set
  End Property
  Public Overridable Property PressS(ByVal Index As Integer) As Double
    Get
      PressS = Me.mPressS(Index)
    End Get
    Set(ByVal Value As Double)
      Me.mPressS(Index) = Value
    End Set
  End Property
  Public Overridable Property Ma(ByVal Index As Integer) As Double
    Get
      Return Me.mMa(Index)
    End Get
    Set(ByVal Value As Double)
      Me.mMa(Index) = Value
    End Set
  End Property
  Public Overridable Property Gc(ByVal Index As Integer) As Double
    Get
      Return Me.mGc(Index)
    End Get
    Set(ByVal Value As Double)
      Me.mGc(Index) = Value
    End Set
  End Property
End Class
