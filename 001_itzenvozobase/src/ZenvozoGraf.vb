''' <summary>Colori del programma, serie dei grafici e casella di selezione delle griglie.</summary>
Public Module ZenvozoGraf
    Public colPan As Color = Color.FromArgb(215, 230, 245)
    Public applCol As New ClsColori
    Private ReadOnly coloriCat As New Dictionary(Of String, Color) From {
        {"INA", Color.AliceBlue}, {"LZR", Color.LightCyan}, {"INT", Color.Wheat}, {"VPT", Color.DimGray},
        {"PCM", Color.Plum}}

    ''' <summary>Colore di uno strato secondo la categoria del materiale (grigio chiaro se non prevista).</summary>
    Public Function Colore(cat As String) As Color
        Dim c As Color
        Return If(cat IsNot Nothing AndAlso coloriCat.TryGetValue(cat, c), c, Color.Gainsboro)
    End Function

    ''' <summary>Porta la casella di selezione sopra l'intestazione della colonna colIndex della griglia.</summary>
    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, colIndex As Integer)
        If grd.Columns.Count <= colIndex Then Exit Sub
        Dim r As Rectangle = grd.GetCellDisplayRectangle(colIndex, -1, True)
        chk.Size = New Size(15, 15)
        chk.Location = New Point(grd.Left + r.X + (r.Width - chk.Width) \ 2, grd.Top + r.Y + (r.Height - chk.Height) \ 2)
        chk.BringToFront()
    End Sub

    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, col As Color, colIndex As Integer)
        chk.BackColor = col
        DisegnaChkSelInGrd(chk, grd, colIndex)
    End Sub
End Module
