' Exposes the shared ZenvozoIO.Prog typed as ClsProgPan and turns an index into one of five
' Italian labels.
Imports it.zenvozo.base

Module modPan
    Public MaLim As Double = 0.5

    Public Property Prog As ClsProgPan
        Get
            ' DirectCast throws if ZenvozoIO.Prog holds another project type.
            Return DirectCast(ZenvozoIO.Prog, ClsProgPan)
        End Get
        Set(value As ClsProgPan)
            ZenvozoIO.Prog = value
        End Set
    End Property

    Public Function TipoAmbDescr(ByVal index As Integer) As String
        Dim TipoArr = {"Riscaldato", "Non riscaldato", "Terreno", "Vespaio aerato", "Esterno"}
        ' Indices outside 0 to 4, such as -1 or 5, return an empty string.
        If index < 0 OrElse index > (TipoArr.Count - 1) Then
            TipoAmbDescr = ""
        Else
            TipoAmbDescr = TipoArr(index)
        End If
    End Function

End Module
