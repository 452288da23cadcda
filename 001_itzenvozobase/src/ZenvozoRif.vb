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

    ''' <summary>
    ''' Trasmittanza dell'edificio di riferimento (DM 26/06/2015, appendice A) per la zona climatica del
    ''' progetto: col 0 coperture, 1 pareti verticali, 2 pavimenti; bAnno 0 valori 2015, 1 dal 2019/2021.
    ''' </summary>
    Public Function Urif(bAnno As Byte, col As Integer) As Double
        Dim z As Integer = Math.Max(0, "ABCDEF".IndexOf(Prog.Clima.Zc) - 1)
        Return UrifTab(If(bAnno = 0, 0, 1), col, z)
    End Function
    ' (periodo, elemento, zona A-B/C/D/E/F)
    Private ReadOnly UrifTab As Double(,,) = {
        {{0.38, 0.36, 0.3, 0.25, 0.23}, {0.45, 0.38, 0.34, 0.3, 0.28}, {0.46, 0.4, 0.32, 0.3, 0.28}},
        {{0.35, 0.33, 0.26, 0.22, 0.2}, {0.43, 0.34, 0.29, 0.26, 0.24}, {0.44, 0.38, 0.29, 0.26, 0.24}}}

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
