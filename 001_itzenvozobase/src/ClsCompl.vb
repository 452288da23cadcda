''' <summary>Numero complesso.</summary>
Public Class ClsCompl
    Public Re, Im As Double
    Sub New(re As Double, im As Double)
        Me.Re = re
        Me.Im = im
    End Sub
    Public ReadOnly Property Modulo As Double
        Get
            ' Computes the magnitude as sqrt(Re² + Im²), so (3, 4) gives 5.
            Return Math.Sqrt(Re * Re + Im * Im)
        End Get
    End Property
    Public Shared Operator +(a As ClsCompl, b As ClsCompl) As ClsCompl
        Return New ClsCompl(a.Re + b.Re, a.Im + b.Im)
    End Operator
    ''' <summary>
    ''' Returns a new object and leaves both operands unchanged, as + does.
    ''' </summary>
    Public Shared Operator *(a As ClsCompl, b As ClsCompl) As ClsCompl
        ' Since i² = −1, the real part is Re·Re − Im·Im, so (1, 2)·(3, 4) = (−5, 10).
        Return New ClsCompl(a.Re * b.Re - a.Im * b.Im, a.Re * b.Im + a.Im * b.Re)
    End Operator
End Class
