' Provvisorio: sostituito dai tipi veri al merge
' Solo le dichiarazioni che ClsPareteTotale, ClsTerra e ClsGiunto usano; i tipi veri sono scritti altrove.

Public Class ClsClima
    Public VventM As Double
End Class

Public Class ClsCondSup
    Public Orient As Integer = 1
    Public BsupE, BsupI As Byte
    Public Up, ResMin80, ResMin100 As Double
    Public controTerra As New ClsTerra
    Public Sub New()
    End Sub
    Public Sub New(cli As ClsClima)
    End Sub
    Public Function Clone() As ClsCondSup
        Return MemberwiseClone()
    End Function
End Class

Partial Public Class ClsProg
    Public Clima As ClsClima
End Class

Public Module ZenvozoRif
    Public Function Urif(bAnno As Byte, col As Integer) As Double
        Return 0
    End Function
End Module

Public Module ZenvozoStringhe
    ''' <summary>Categoria del ponte termico: descrizione e Ψ per isolante esterno, interno, in intercapedine.</summary>
    Public categoriePonti As New Dictionary(Of String, Tuple(Of String, Double, Double, Double))
End Module
