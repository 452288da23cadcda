''' <summary>Parete come successione di strati: materiali(0) è lo strato esterno.</summary>
Public Class ClsPareteBase
    Inherits ClsInvolucro
    Public materiali As New List(Of ClsMateriale)
    Protected mSpess As Double

    ''' <summary>Spessore totale [m]: somma degli strati dopo il calcolo, o impostato (elementi controterra).</summary>
    Public Property Spess As Double
        Get
            Return mSpess
        End Get
        Set(value As Double)
            mSpess = value
        End Set
    End Property

    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim cp As ClsPareteBase = MyBase.CreaCopia
        cp.mSpess = mSpess
        For Each m In materiali
            cp.materiali.Add(m.Clone)
        Next
        Return cp
    End Function

    ''' <summary>
    ''' Disegna la sezione della parete in pic.Image: x = 10 + s·(Width-30)/Spess, fascia tra y 10 e
    ''' Height-15, strati colorati per categoria, esterno a sinistra.
    ''' </summary>
    Public Sub Grafico(pic As PictureBox)
        Dim w As Integer = Math.Max(pic.Width, 40), h As Integer = Math.Max(pic.Height, 30)
        Dim bmp As New Bitmap(w, h)
        Dim tot As Double = materiali.Sum(Function(m) m.Spess)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            If tot > 0 Then
                Dim s As Double = 0
                For Each m In materiali
                    Dim x1 As Single = CSng(10 + s * (w - 30) / tot)
                    s += m.Spess
                    Dim x2 As Single = CSng(10 + s * (w - 30) / tot)
                    Using br As New SolidBrush(ZenvozoGraf.Colore(m.cat))
                        g.FillRectangle(br, x1, 10, x2 - x1, h - 25)
                    End Using
                    g.DrawRectangle(Pens.Black, x1, 10, x2 - x1, h - 25)
                Next
            End If
        End Using
        pic.Image = bmp
    End Sub
End Class
