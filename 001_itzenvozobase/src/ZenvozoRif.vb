''' <summary>Simboli delle verifiche e valori di riferimento.</summary>
Public Module ZenvozoRif
    Private ReadOnly fontSimboli As New Font("DejaVu Sans", 10, FontStyle.Bold)

    ''' <summary>
    ''' Simbolo, colore e carattere dell'esito di una verifica: 0 non verificata, 1 verificata,
    ''' 2 non prevista, 3 verificata con condensa che rievapora, 4 verificata senza i ponti termici.
    ''' </summary>
    Public Function SetComparisonResult(code As Byte) As Tuple(Of Char, Color, Font)
        Select Case code
            Case 0 : Return Tuple.Create(ChrW(&H2718), Color.Red, fontSimboli)
            Case 1 : Return Tuple.Create(ChrW(&H2714), Color.Green, fontSimboli)
            Case 3 : Return Tuple.Create(ChrW(&H2714), Color.RoyalBlue, fontSimboli)
            Case 4 : Return Tuple.Create("!"c, Color.Orange, fontSimboli)
            Case Else : Return Tuple.Create(ChrW(&H2014), Color.Purple, fontSimboli)
        End Select
    End Function

    ''' <summary>Unità dichiarata dei dati ambientali: 1 per resistenza termica, 2 per volume, 3 per area.</summary>
    Public Function SetDinaVal(i As Integer) As Tuple(Of String, Color, Font)
        Select Case i
            Case 1 : Return Tuple.Create("R = 1 m²K/W", Color.DarkGreen, SystemFonts.DefaultFont)
            Case 2 : Return Tuple.Create("m³", Color.Black, SystemFonts.DefaultFont)
            Case 3 : Return Tuple.Create("m²", Color.Black, SystemFonts.DefaultFont)
            Case Else : Return Tuple.Create("", Color.Black, SystemFonts.DefaultFont)
        End Select
    End Function
End Module
