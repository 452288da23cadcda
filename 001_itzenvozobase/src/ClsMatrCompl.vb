''' <summary>Matrice di trasferimento 2×2 complessa (UNI EN ISO 13786).</summary>
Public Class ClsMatrCompl
    ''' <summary>
    ''' Each element starts as the complex zero.
    ''' </summary>
    Public Z11 As New ClsCompl(0, 0), Z12 As New ClsCompl(0, 0), Z21 As New ClsCompl(0, 0), Z22 As New ClsCompl(0, 0)
    Public Function Clone() As ClsMatrCompl
        ' New ClsCompl values are built from Re and Im, so the copy shares no element objects with
        ' the source.
        Return New ClsMatrCompl With {.Z11 = New ClsCompl(Z11.Re, Z11.Im), .Z12 = New ClsCompl(Z12.Re, Z12.Im),
                                      .Z21 = New ClsCompl(Z21.Re, Z21.Im), .Z22 = New ClsCompl(Z22.Re, Z22.Im)}
    End Function
End Class
