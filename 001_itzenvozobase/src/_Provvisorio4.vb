' Provvisorio: sostituito dai tipi veri al merge
Public Class ClsTerra
    Public Function Clone() As ClsTerra
        Return DirectCast(MemberwiseClone(), ClsTerra)
    End Function
End Class
