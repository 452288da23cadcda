''' <summary>
''' Holds one interface of the wall profile: fixed properties (cumulative Sd, Res, thickness) plus
''' hourly arrays of temperature, vapour pressure, saturation pressure, accumulated condensate and
''' Gc. ReDim gives nt + 1 elements (indices 0 to nt) for the hourly arrays and nt * an + 1 for Ma
''' and Gc. With nt = 8760 and an = 1, as the condensation code uses, index 0 of Ma holds the
''' carried-over mass and indices 1 to 8760 the hours. The indexed properties read and write these
''' arrays, with Temp as the default so an interface can be indexed directly.
''' </summary>
Public Class ClsInterfaccia
    '******************************************************************************
    Public Sd As Double
    Public Res As Double
    Public spess As Double
    Public bMuVar As Byte
    Public indMat As Integer
    ''' <summary>
    ''' Nonzero marks the interface as currently condensing; it persists across hours and ends the
    ''' pressure-line search there until the stored mass would go negative.
    ''' </summary>
    Public pCond As Byte
    ''' <summary>
    ''' Set in any hour that reaches saturation, then overwritten after the annual run by whether
    ''' the maximum mass exceeds 10^-3.
    ''' </summary>
    Public bCond As Boolean
    Protected mTemp() As Double
    Protected mPress() As Double
    Private mPressS() As Double
    Protected mMa() As Double
    Private mGc() As Double
    Public t1 As Byte

    Private mNt As Integer
    Private mAnni As Integer
    '******************************************************************************
    Public Sub New(nt As Integer, an As Integer)
        '******************************************************************************
        mNt = nt : mAnni = an
        ReDim mTemp(mNt), mPress(mNt), mPressS(mNt), mMa(mNt * mAnni), mGc(mNt * mAnni)
        ' A new interface starts unmarked, with all arrays at zero.
        pCond = 0 : bCond = False
    End Sub

    '******************************************************************************
    Public ReadOnly Property MaMax As Double
        '******************************************************************************
        Get
            Dim Max As Double
            ' The maximum includes index 0, the carried-in mass, as well as every hour.
            Max = mMa.Max
            Return Max
        End Get
    End Property

    '******************************************************************************
    Default Public Overridable Property Temp(Index As Integer) As Double
        '******************************************************************************
        Get
            ' No range check of its own: an index outside 0 to nt throws from the array access.
            Return mTemp(Index)
        End Get
        Set(value As Double)
            mTemp(Index) = value
        End Set
    End Property

    '******************************************************************************
    Public Overridable Property Press(Index As Integer) As Double
        '******************************************************************************
        Get
            Return mPress(Index)
        End Get
        Set(value As Double)
            mPress(Index) = value
        End Set
    End Property

    '******************************************************************************
    Public Overridable Property PressS(Index As Integer) As Double
        '******************************************************************************
        Get
            Return mPressS(Index)
        End Get
        Set(value As Double)
            mPressS(Index) = value
        End Set
    End Property

    '******************************************************************************
    Public Overridable Property Ma(Index As Integer) As Double
        '******************************************************************************
        Get
            Return mMa(Index)
        End Get
        Set(value As Double)
            mMa(Index) = value
        End Set
    End Property

    '******************************************************************************
    Public Overridable Property Gc(Index As Integer) As Double
        '******************************************************************************
        Get
            Return mGc(Index)
        End Get
        Set(value As Double)
            mGc(Index) = value
        End Set
    End Property
End Class
