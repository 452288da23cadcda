''' <summary>Impostazioni di un grafico orario disegnato su bitmap: canali attivi, scale e intervallo di ore.</summary>
Public Class ClsImpGraf
    ''' <summary>Per canale k: 1 = disegnato; estremi dei valori; scala [px per unità].</summary>
    Public bGraf(9) As Byte
    Public valMax(9) As Double, valMin(9) As Double, scala(9) As Double
    ''' <summary>Margini [px]; passo orizzontale [px per ora]; prima e ultima ora (indici dell'anno orario).</summary>
    Public bordoX As Single = 40, bordoY As Single = 20, dx As Single
    Public iIni As Integer, iFin As Integer
End Class

''' <summary>Grafici della simulazione dinamica.</summary>
Public Module ZenvozoDina
    ''' <summary>
    ''' Prepara il grafico orario: intervallo di ore del mese indMese (0 = anno intero) e del giorno indGiorno
    ''' (0 = mese intero), scale dei canali attivi; disegna sfondo, cornice, griglia dei giorni o dei mesi e le
    ''' etichette dell'asse Y del primo canale attivo con decimali cifre decimali.
    ''' </summary>
    Public Sub InitG(D As ClsImpGraf, gr As Graphics, indMese As Integer, indGiorno As Integer, dimX As Integer, dimY As Integer, decimali As Integer)
        Dim gIni As Integer = 0, nGiorni As Integer = 365
        If indMese > 0 Then
            gIni = New Date(2015, indMese, 1).DayOfYear - 1
            nGiorni = GiorniMese(indMese)
            If indGiorno > 0 Then gIni += indGiorno - 1 : nGiorni = 1
        End If
        D.iIni = 24 * gIni
        D.iFin = D.iIni + 24 * nGiorni
        D.dx = CSng((dimX - 2 * D.bordoX) / (D.iFin - D.iIni))
        For k As Integer = 0 To D.bGraf.Length - 1
            If D.bGraf(k) = 1 AndAlso D.valMax(k) > D.valMin(k) Then D.scala(k) = (dimY - 2 * D.bordoY) / (D.valMax(k) - D.valMin(k))
        Next

        gr.Clear(Color.White)
        Dim fnt As New Font("Arial", 7)
        Dim riq As New RectangleF(D.bordoX, D.bordoY, dimX - 2 * D.bordoX, dimY - 2 * D.bordoY)
        ' Griglia verticale: ore in un giorno, giorni in un mese, mesi nell'anno.
        Dim passi As New List(Of (ora As Integer, testo As String))
        If nGiorni = 1 Then
            For h As Integer = 0 To 24 Step 3 : passi.Add((D.iIni + h, h.ToString("00"))) : Next
        ElseIf indMese > 0 Then
            For g As Integer = 0 To nGiorni - 1 : passi.Add((D.iIni + 24 * g, (g + 1).ToString)) : Next
        Else
            For m As Integer = 1 To 12 : passi.Add((24 * (New Date(2015, m, 1).DayOfYear - 1), Mese(m).Substring(0, 3))) : Next
        End If
        For Each p In passi
            Dim x As Single = D.bordoX + (p.ora - D.iIni) * D.dx
            gr.DrawLine(Pens.LightGray, x, riq.Top, x, riq.Bottom)
            gr.DrawString(p.testo, fnt, Brushes.Black, x + 1, riq.Bottom + 2)
        Next
        Dim k1 As Integer = Array.FindIndex(D.bGraf, Function(b) b = 1)
        If k1 >= 0 AndAlso D.scala(k1) > 0 Then
            For i As Integer = 0 To 4
                Dim v As Double = D.valMin(k1) + i * (D.valMax(k1) - D.valMin(k1)) / 4
                Dim y As Single = CSng(D.bordoY + (D.valMax(k1) - v) * D.scala(k1))
                gr.DrawLine(Pens.LightGray, riq.Left, y, riq.Right, y)
                gr.DrawString(v.ToString("F" & decimali), fnt, Brushes.Black, 2, y - 6)
            Next
        End If
        gr.DrawRectangle(Pens.Black, riq.X, riq.Y, riq.Width, riq.Height)
    End Sub
End Module
