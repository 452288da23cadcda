''' <summary>
''' Ombreggiamento di un elemento: per ogni esposizione (1..8) gli angoli di orizzonte (0),
''' aggetto orizzontale (1) e aggetto verticale (2), in gradi.
''' </summary>
Public Class ClsOmbre
    Private ReadOnly mAng(2, 8) As Double
    Private ReadOnly clima As ClsClima
    Sub New(cli As ClsClima, n As Integer)
        clima = cli
    End Sub
    Public Property Ang(iv As Integer, ii As Integer) As Double
        Get
            Return mAng(iv, ii)
        End Get
        Set(value As Double)
            mAng(iv, ii) = value
        End Set
    End Property
End Class
