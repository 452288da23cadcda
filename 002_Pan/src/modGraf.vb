' Draws the results of a wall's heat and moisture calculations, either as GDI+ graphics on a
' bitmap or as series in a Chart control. Profile graphs take two calls. GrafScala or
' GrafScalaFlussi first draws the horizontal grid with its value labels and returns {tMax, tMin,
' scaX, scaY}. GrafSuPar or GrafFlussiV then draws one hour's curve across the wall from that same
' array, so the array must be passed from the first call to the second. The interface and marker
' routines draw vertical lines at cumulative layer thicknesses, scaled to the picture width
' between the left and right margins. The routines that draw on pic.Image need the control to
' already hold a Bitmap. GraficoTE (PictureBox form), GraficoCond and GrafGlaser instead build a
' new bitmap, show it and/or save it as JPEG, while GraficoTE (Chart form) and GraficoDina fill
' Chart series with one point per step or hour.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports it.zenvozo.base.ZenvozoUtil

''' <summary>
''' The module keeps no fields of its own; each routine works only from its parameters and the
''' global Prog, applCol, Mese and PressSat members it reads.
''' </summary>
Module modGraf
    '*******************************************************************
    'Procedura GrafInterfOra
    'Funzione: scheda flussi e interfacce in regime ora per ora
    'Specifiche: Disegna sulla PictureBox le interfacce
    '*******************************************************************

    Sub GrafInterfOra(ByRef pic As System.Windows.Forms.PictureBox, ByRef gla As ClsGlaserOra, ByVal bSx As Single, ByVal bDx As Single, ByVal bSopra As Single, ByVal bSotto As Single)

        ' Draws the numbered interfaces of an hour-by-hour result over the picture's existing
        ' image; pic.Image is converted to Bitmap with no check, so the control must already hold
        ' a Bitmap.
        Dim bmp As Bitmap
        bmp = pic.Image
        Dim g As Graphics
        Dim xIni, xNew As Single
        Dim yt, yl As Single
        g = Graphics.FromImage(bmp)
        Dim FontRound As Font
        FontRound = New Font("MS Sans Serif", 8)
        yt = bSopra
        ' yt is the top margin and yl lies 5 pixels below the bottom margin, so each vertical line
        ' crosses the whole plot and a little past it, and the interface number is written
        ' downward from yl.
        yl = pic.Height - bSotto + 5
        'Calcolo xnew, posizione della prossima interfaccia
        xNew = bSx + gla.Parete.SpessFuoriInterc * (pic.Width - bSx - bDx) / DirectCast(gla.Parete, it.zenvozo.base.ClsPareteBase).Spess
        ' Pixels per metre are (pic.Width − bSx − bDx) divided by the wall thickness, and the
        ' start is SpessFuoriInterc times that scale; width 400, margins 30 and 30 and thickness
        ' 0.34 m give 1000 px/m, so SpessFuoriInterc 0.02 puts the start at x = 30 + 20 = 50.
        xIni = xNew
        Dim hh As Integer
        Dim Interf As it.zenvozo.base.clsInterfOra
        ' hh runs from 2 to Count − 1 and reads interfacce(hh − 1), so it visits zero-based items
        ' 1 to Count − 2, leaving out the first and last; with fewer than three interfaces nothing
        ' is drawn.
        For hh = 2 To gla.interfacce.Count - 1
            Interf = gla.interfacce(hh - 1)
            ' Each spess is added to the running position, so x is cumulative: at 1000 px/m from a
            ' start of 50, spess values 0.10 and 0.20 place the lines at 150 and 350.
            xNew = xIni + Interf.spess * (pic.Width - bSx - bDx) / DirectCast(gla.Parete, it.zenvozo.base.ClsPareteBase).Spess
            xIni = xNew
            ' Interfaces with bCond set are drawn in red, all others in black.
            If Interf.bCond Then
                g.DrawLine(Pens.Red, xNew, yt, xIni, yl)
            Else
                g.DrawLine(Pens.Black, xNew, yt, xIni, yl)
            End If
            ' The label is hh − 1, so the first drawn interface is numbered 1; it is shifted 5
            ' pixels left to sit roughly centred under its line.
            g.DrawString((hh - 1).ToString, FontRound, Brushes.Black, xNew - 5, yl)
        Next hh

        g.Flush()
        ' Assigning the bitmap back to pic.Image makes the control show the new lines; the
        ' Graphics and font are released only afterwards.
        pic.Image = bmp
        g.Dispose()
        FontRound.Dispose()
    End Sub
    '*******************************************************************
    'Function GrafScala
    'Funzione: Data una ClsElFinDina e il tipo di grafico
    '          carica scala del grafico e disegna nella picturebox di ritorno
    '          le varie scale.
    'Note:
    'Tipo di grafico= 0=temperature
    '                 1=flussi
    '                 2=trasmittanze
    '                 3=pressioni
    '                 4=umidità relativa
    '                 5=condensa accumulata
    '                 6=conduttività
    '                 7=acqua
    '*******************************************************************

    Public Function GrafScala(ByRef ef As ClsElFinDina, _
                              ByRef pic As System.Windows.Forms.PictureBox, ByVal sFileIn As String, ByVal sFileOut As String, ByVal TipoGraf As Integer) As Double()

        'pic: picturebox su cui scrivere lo sfondo del grafico
        Dim bmp As Bitmap
        ' With no PictureBox the background is read from sFileIn and the result written to
        ' sFileOut; otherwise the grid is drawn on the control's current image. GrafSuPar reads
        ' the returned array back by index.
        If pic Is Nothing Then
            bmp = Image.FromFile(sFileIn)
        Else
            bmp = pic.Image
        End If
        Dim g As Graphics
        Dim FontRound As Font
        Dim BordSup As Single
        Dim NLargh, NAlt As Integer
        Dim scaY As Single
        Dim dy As Single
        Dim i As Integer

        ' BordSup is a 30-pixel margin used on all four sides; both scales divide the bitmap size
        ' minus two margins.
        BordSup = 30
        g = Graphics.FromImage(bmp)
        FontRound = New Font("MS Sans Serif", 8.25, FontStyle.Regular)

        NLargh = bmp.Width
        NAlt = bmp.Height
        Dim tMax As Double
        Dim tMin As Double

        Dim scaX As Single

        'Scala dei grafi in base al tipo:
        Select Case TipoGraf
            Case 0 'Temperature
                ' Int floors toward minus infinity, so the limits widen to whole tens around the
                ' data, and tMax always rises one step even on an exact multiple: Tmax 23.4 gives
                ' 30, Tmax 20 also gives 30, Tmin −7.2 gives Int(−0.72) = −1 so −10, and Tmin 5
                ' gives 0.
                tMax = 10 * (Int(ef.Tmax / 10) + 1)
                tMin = 10 * (Int(ef.Tmin / 10))
            Case 1 'Flusso
                tMin = 10 * (Int(ef.PhiMin / 10))
                tMax = 10 * (Int(ef.PhiMax / 10) + 1)
            Case 2 'Trasmittanza
                ' Transmittance is bounded in whole units: Umin 0.35 and Umax 1.8 give 0 and 2.
                tMin = Int(ef.Umin)
                tMax = Int(ef.Umax) + 1
            Case 3 'Pressione
                tMin = 10 * (Int(ef.Pmin / 10))
                tMax = 10 * (Int(ef.Pmax / 10) + 1)
            Case 4 'Umidità relativa
                tMin = 0
                tMax = 100
            Case 5 'Condensa accumulata
                tMin = 0
                ' The condensate top is rounded up to the next tenth: MaMax 0.34 gives Int(3.4) +
                ' 1 = 4, so 0.4. Types 4 to 7 always start from 0.
                tMax = (Int(ef.MaMax * 10) + 1) / 10
            Case 6 'Conducibilità
                tMin = 0
                tMax = (Int(ef.LambdaMax * 10) + 1) / 10
            Case 7 'Contenuto d'acqua
                tMin = 0
                tMax = Int(ef.Wmax) + 1
        End Select


        'Attenzione: Il caso tMax=tMin è anomalo:
        'problema non fisico
        If tMax - tMin = 0 Then
            ' A zero range returns {tMax, tMin, 0, 0} without drawing. That includes a TipoGraf
            ' outside 0 to 7, which matches no Case and leaves both limits at 0. The bitmap is
            ' disposed here only when it was read from file, since otherwise it is the control's
            ' image.
            g.Dispose()
            FontRound.Dispose()
            If pic Is Nothing Then
                bmp.Dispose()
            End If
            Return {tMax, tMin, 0, 0}
        Else
            ' scaY is pixels per unit of the plotted quantity: a 300-pixel-high bitmap with limits
            ' −10 and 30 gives 240 / 40 = 6 px per unit.
            scaY = (NAlt - 2 * BordSup) / (tMax - tMin)
            ' scaX is pixels per metre of wall. The four gridlines below sit at fifths counted
            ' from the top, while label i is placed i fifths up from the bottom with value tMin +
            ' i·(tMax − tMin)/5, so each line gets the label of its own height; for −10 to 30 they
            ' read −2, 6, 14 and 22 from the bottom up.
            scaX = (NLargh - 2 * BordSup) / (DirectCast(ef.Parete, it.zenvozo.base.ClsPareteBase).Spess)

            'Ascissa verticale del grafico
            dy = CInt((NAlt - 2 * BordSup) / 5)

            'linee sulle temperature
            For i = 1 To 4
                'Linea orizzontale
                g.DrawLine(Pens.Blue, BordSup, BordSup + i * dy, NLargh - BordSup, BordSup + i * dy)
                'Nome incremento temperature
                g.DrawString(((tMin + i * (tMax - tMin) / 5).ToString("0.0")) + "°C", FontRound, Brushes.Black, 0, NAlt - BordSup - dy * i - 4)
            Next i
            g.Flush()
            'Salvo il grafico
            If pic Is Nothing Then
                ' In file mode the finished image is written as JPEG to sFileOut; in screen mode
                ' it goes back into the control.
                bmp.Save(sFileOut, Imaging.ImageFormat.Jpeg)
            Else
                pic.Image = bmp
            End If

            g.Dispose()
            FontRound.Dispose()
            ' Item 1 (tMin) is the value at the bottom margin, item 2 turns metres into horizontal
            ' pixels and item 3 turns values into vertical pixels.
            Return {tMax, tMin, scaX, scaY}
        End If
    End Function
    '*******************************************************************
    'Sub GrafSuPar
    '
    'Funzione: Date una ClsElFinDina un indice di un'ora colore del grafico
    '          e scala del grafico, carica il grafico su picturebox
    '*******************************************************************
    Sub GrafSuPar(ByRef EF As ClsElFinDina, _
                  ByVal indOra As Integer, _
                  ByVal scala() As Double, _
                  ByRef pic As System.Windows.Forms.PictureBox, ByVal sFileIn As String, ByVal sFileOut As String, _
                  ByVal col As Color, _
                  ByVal tipoGraf As Integer)

        'pic: picturebox su cui scivere il grafico
        Dim bmp As Bitmap 'dichiara
        ' The file image is copied into a new Bitmap and the original is disposed at End Using, so
        ' the input file is not held open when the copy is saved, and sFileOut may name the same
        ' file as sFileIn.
        If pic Is Nothing Then
            Using imgFile As Image = Image.FromFile(sFileIn)
                bmp = New Bitmap(imgFile)
            End Using
        Else
            bmp = pic.Image
        End If
        Dim g As Graphics
        Dim i As Integer
        Dim xIni, yIni, xfin, yfin As Single
        Dim DeltaX, bordoLeft As Single
        Dim NLargh, NAlt As Integer
        Dim t As Double
        Dim DeltaY As Double
        Dim nDeltaX As Double
        Dim valTest As Double
        Dim DeltaS As Single

        bordoLeft = 30
        g = Graphics.FromImage(bmp)
        ' Only items 1 to 3 of the scale array are read: t is tMin, nDeltaX the pixels per metre
        ' and DeltaY the pixels per unit, as GrafScala returned them for the same tipoGraf.
        t = scala(1)
        nDeltaX = scala(2)
        DeltaY = scala(3)

        If IsNumeric(DeltaY) Then

            NLargh = bmp.Width
            NAlt = bmp.Height

            ' tipoGraf uses the same codes as GrafScala. A code outside 0 to 7 leaves valTest and
            ' every DeltaS at 0, giving a flat line at the level of value 0.
            Select Case tipoGraf
                Case 0 'Temperature
                    valTest = EF.T(indOra, 0)
                Case 1 'Flusso
                    valTest = EF.Phi(indOra, 0)
                Case 2 'Trasmittanza
                    valTest = EF.Uc(indOra, 0)
                Case 3 'Pressione
                    valTest = EF.P(indOra, 0)
                Case 4 'Umidità relativa
                    valTest = EF.UR(indOra, 0)
                Case 5 'Condensa accumulata
                    valTest = EF.Ma(indOra, 0)
                Case 6 'Conducibilità
                    valTest = EF.lambda(indOra, 0)
                Case 7 'Acqua
                    valTest = EF.W(indOra, 0)
            End Select
            xIni = bordoLeft
            ' bordoLeft also serves as the bottom margin; y rises from it by (value −
            ' tMin)·DeltaY, rounded to whole pixels. Height 300, tMin −10, 6 px per unit and a
            ' node value of 20 give 300 − 30 − 180 = 90.
            yIni = NAlt - bordoLeft - CInt(DeltaY * (valTest - t))
            Dim Brush As SolidBrush
            Dim myPen As Pen
            Brush = New SolidBrush(col)
            myPen = New Pen(Brush)
            ' Pressure curves are drawn 2 pixels wide, all others 1 pixel.
            If tipoGraf = 3 Then
                myPen.Width = 2
            End If
            ' Element i moves x by its width DeltaX(i) times the metre scale and y by the scaled
            ' change from node i − 1 to node i. The points are chained, so the last lands on node
            ' Nx at the right end of the wall. The arrays are indexed (hour, node).
            For i = 1 To EF.Nx
                'Ciclo sugli elementi
                DeltaX = EF.DeltaX(i) * nDeltaX
                xfin = xIni + DeltaX
                Select Case tipoGraf
                    Case 0 'Temperature
                        DeltaS = DeltaY * (EF.T(indOra, i) - EF.T(indOra, i - 1))
                    Case 1 'Flusso
                        DeltaS = DeltaY * (EF.Phi(indOra, i) - EF.Phi(indOra, i - 1))
                    Case 2 'Trasmittanza
                        DeltaS = DeltaY * (EF.Uc(indOra, i) - EF.Uc(indOra, i - 1))
                    Case 3 'Pressione
                        DeltaS = DeltaY * (EF.P(indOra, i) - EF.P(indOra, i - 1))
                    Case 4 'Umidità relativa
                        DeltaS = DeltaY * (EF.UR(indOra, i) - EF.UR(indOra, i - 1))
                    Case 5 'Condensa accumulata
                        DeltaS = DeltaY * (EF.Ma(indOra, i) - EF.Ma(indOra, i - 1))
                    Case 6 'Conducibilità
                        DeltaS = DeltaY * (EF.lambda(indOra, i) - EF.lambda(indOra, i - 1))
                    Case 7 'Acqua
                        DeltaS = DeltaY * (EF.W(indOra, i) - EF.W(indOra, i - 1))
                End Select
                ' Screen y grows downward, so a rise in value is subtracted.
                yfin = yIni - DeltaS

                'Disegno il grafico sull'elemento considerato
                g.DrawLine(myPen, xIni, yIni, xfin, yfin)
                xIni = xfin
                yIni = yfin
            Next i

            g.Flush()

            'Salvo il grafico
            If pic Is Nothing Then
                ' JPEG to sFileOut in file mode, back to the control otherwise; the copied bitmap
                ' is disposed only in file mode, since in the other case the control is still
                ' showing it.
                bmp.Save(sFileOut, Imaging.ImageFormat.Jpeg)
            Else
                pic.Image = bmp
            End If

            g.Dispose()
            If pic Is Nothing Then
                bmp.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the flux grid and a thicker blue zero line on pic.Image and returns {tMax, tMin, scax,
    ''' scaY} in the same layout as GrafScala, ready for GrafFlussiV.
    ''' </summary>
    Public Function GrafScalaFlussi(ByRef pic As System.Windows.Forms.PictureBox, ByRef ef As ClsElFinDina) As Double()

        'Carica sulla picturebox la scala dei flussi e la linea dello zero

        Dim bmp As Bitmap
        bmp = pic.Image
        Dim g As Graphics
        Dim FontRound As Font
        Dim BordSup As Single
        Dim NLargh, NAlt As Integer
        Dim dy As Single
        Dim i As Integer
        Dim PenZero As New Pen(Color.Blue, 2)

        BordSup = 30

        g = Graphics.FromImage(bmp)
        FontRound = New Font("MS Sans Serif", 8.25, FontStyle.Regular)

        'Valori minimo e massimo del grafico
        Dim tMax As Integer
        Dim tMin As Integer
        ' Sizes come from the control rather than the bitmap, so positions match only when the
        ' image is as large as the control.
        NLargh = pic.Width
        NAlt = pic.Height
        ' Limits are whole tens as in GrafScala: PhiMin −23 gives −30 and PhiMax 45 gives 50.
        ' Since tMax is above PhiMax and tMin is at or below PhiMin, the range is at least 10
        ' whenever PhiMax ≥ PhiMin, so scaY then never divides by zero.
        tMin = 10 * (Int(ef.PhiMin / 10))
        tMax = 10 * (Int(ef.PhiMax / 10) + 1)
        Dim scaY As Single
        Dim scax As Single
        scaY = (NAlt - 2 * BordSup) / (tMax - tMin)

        scax = (NLargh - 2 * BordSup) / DirectCast(ef.Parete, it.zenvozo.base.ClsPareteBase).Spess

        'ASCISSA VERTICALE DEL GRAFICO
        dy = CInt((NAlt - 2 * BordSup) / 5)

        ' Same grid as GrafScala, four lines at fifths with labels in W/m²; for −30 to 50 they
        ' read −14, 2, 18 and 34 from the bottom up.
        For i = 1 To 4
            'Linea orizzonatale
            g.DrawLine(Pens.Blue, BordSup, BordSup + i * dy, NLargh - BordSup, BordSup + i * dy)
            'Nome incremento flussi
            g.DrawString(((tMin + i * (tMax - tMin) / 5).ToString("0.0")) + " W/m²", FontRound, Brushes.Black, 0, NAlt - BordSup - dy * i - 4)
        Next i

        Dim yvalore As Single
        ' The zero line's y: with height 300, tMin −30 and tMax 50, scaY = 240 / 80 = 3 and y =
        ' 270 − 3·30 = 180. When 0 lies outside the range the line falls outside the plot frame.
        yvalore = NAlt - BordSup - (scaY * (0 - tMin))
        g.DrawLine(PenZero, BordSup, yvalore, NLargh - BordSup, yvalore)
        g.Flush()
        pic.Image = bmp

        g.Dispose()
        FontRound.Dispose()

        ' The Integer limits are widened to Double in the returned array.
        Return {tMax, tMin, scax, scaY}

    End Function
    ''' <summary>
    ''' Draws one hour's flux profile from Phi at nodes 0 to Nx + 1 for that hour, using the scale
    ''' array from GrafScalaFlussi.
    ''' </summary>
    Public Sub GrafFlussiV(ByVal indOra As Integer, ByVal scala() As Double, ByRef pic As System.Windows.Forms.PictureBox, ByRef EF As ClsElFinDina, ByVal col As Color)

        'pic: picturebox su cui scivere il grafico
        Dim bmp As Bitmap
        bmp = pic.Image
        Dim g As Graphics
        Dim i As Integer
        Dim xIni, yIni, xfin, yfin As Single
        Dim DeltaX, bordoLeft As Single
        Dim NLargh, NAlt As Integer
        Dim t As Double
        Dim DeltaY As Double
        Dim nDeltaX As Double
        Dim DeltaS As Single

        bordoLeft = 30
        NLargh = pic.Width
        NAlt = pic.Height

        ' t, nDeltaX and DeltaY are items 1, 2 and 3 of the array from GrafScalaFlussi: tMin,
        ' pixels per metre and pixels per W/m².
        t = scala(1)
        nDeltaX = scala(2)
        DeltaY = scala(3)
        xIni = bordoLeft
        ' Unlike GrafSuPar, the starting y is kept as an unrounded Single.
        yIni = NAlt - bordoLeft - (DeltaY * (EF.Phi(indOra, 0) - t))
        g = Graphics.FromImage(bmp)
        Dim Brush As New SolidBrush(col)
        Dim myPen As New Pen(Brush)

        ' Steps are half-elements: half the first element, then half of each adjacent pair, then
        ' half the last. Inner points sit at element centres and the end points on the two faces,
        ' so elements of 0.10 and 0.20 m give steps of 0.05, 0.15 and 0.10, adding up to the full
        ' 0.30 m.
        For i = 1 To EF.Nx + 1
            If i = 1 Then
                'Primo elemento
                DeltaX = 0.5 * EF.DeltaX(i) * nDeltaX
            ElseIf i = EF.Nx + 1 Then
                'Ultimo elemento
                DeltaX = 0.5 * EF.DeltaX(i - 1) * nDeltaX
            Else
                'Situazione generica
                DeltaX = 0.5 * (EF.DeltaX(i - 1) + EF.DeltaX(i)) * nDeltaX
            End If
            xfin = xIni + DeltaX

            ' Each step adds the scaled difference between consecutive flux values, subtracted
            ' because y grows downward.
            DeltaS = DeltaY * ((EF.Phi(indOra, i) - EF.Phi(indOra, i - 1)))

            yfin = yIni - DeltaS
            'Disegno il grafico sull'intervallo considerato
            g.DrawLine(myPen, xIni, yIni, xfin, yfin)
            'incremento il punto d'inizio
            xIni = xfin
            yIni = yfin
        Next i

        g.Flush()

        'Salvo il grafico
        pic.Image = bmp
        g.Dispose()
    End Sub

    '*******************************************************************
    'Sub GrafBagnato
    '
    'Funzione: Disegna una linea verticale per individuare la sezione considerata attiva
    '          per l'accoppiata con Glaser.
    '*******************************************************************
    Public Sub GrafBagnato(ByRef pic As System.Windows.Forms.PictureBox, ByRef parete As ClsParetePan, ByVal indBagnato As Integer, ByVal bSx As Single, ByVal bDx As Single, ByVal bSopra As Single, ByVal bSotto As Single)

        ' An index of 0 draws nothing; any other value is a 1-based position in the zero-based
        ' materiali list.
        If indBagnato <> 0 Then


            'Grafico una linea verticale rossa all'indice dell'elemento considerato
            Dim bmp As Bitmap
            bmp = pic.Image
            Dim g As Graphics
            Dim xIni, xNew As Single
            Dim yt, yl As Single
            g = Graphics.FromImage(bmp)

            Dim FontRound As Font
            FontRound = New Font("MS Sans Serif", 8)

            yt = bSopra
            yl = pic.Height - bSotto + 5
            Dim myPen As Pen
            myPen = New Pen(Color.Red, 2)


            'Calcolo xnew, posizione della prossima interfaccia
            Dim spessore As Double
            spessore = 0
            Dim i As Integer
            ' The line runs through the middle of the chosen layer: all earlier thicknesses plus
            ' half its own. Layers 0.02, 0.20 and 0.05 m with indBagnato 2 give 0.02 + 0.10 = 0.12
            ' m; on a 400-pixel picture with margins of 30, 340 / 0.27 ≈ 1259 px/m puts the line
            ' near x = 181.
            For i = 1 To indBagnato - 1
                spessore = spessore + (DirectCast(parete, it.zenvozo.base.ClsPareteBase).materiali(i - 1).Spess)
            Next i
            'Aggiungo metà spessore
            spessore = spessore + 0.5 * DirectCast(parete, it.zenvozo.base.ClsPareteBase).materiali(indBagnato - 1).Spess

            ' This uses the same scaling as the interface routines, so the marker lines up with
            ' their lines when the same margins are passed.
            xNew = bSx + spessore * (pic.Width - bSx - bDx) / DirectCast(parete, it.zenvozo.base.ClsPareteBase).Spess
            xIni = xNew
            'Grafico
            g.DrawLine(myPen, xNew, yt, xIni, yl)
            g.Flush()

            'Salvo il grafico
            pic.Image = bmp
            g.Dispose()
            FontRound.Dispose()
        End If
    End Sub

    '*******************************************************************
    'Sub GrafInterf
    '
    'Funzione: Disegna le interfacce su schermo
    '*******************************************************************

    Sub GrafInterf(ByRef pic As System.Windows.Forms.PictureBox, ByRef gla As ClsGlaser, ByVal bSx As Single, ByVal bDx As Single, ByVal bSopra As Single, ByVal bSotto As Single)
        ' Draws like GrafInterfOra for a ClsGlaser result: the first and last interfaces are
        ' skipped, positions accumulate spess after SpessFuoriInterc, and lines with bCond set are
        ' red.
        Dim bmp As Bitmap
        bmp = pic.Image

        Dim g As Graphics
        Dim xIni, xNew As Single
        Dim yt, yl As Single
        g = Graphics.FromImage(bmp)
        Dim FontRound As Font
        FontRound = New Font("MS Sans Serif", 8)
        yt = bSopra
        yl = pic.Height - bSotto + 5
        'Calcolo xnew, posizione della prossima interfaccia
        xNew = bSx + gla.Parete.SpessFuoriInterc * (pic.Width - bSx - bDx) / DirectCast(gla.Parete, it.zenvozo.base.ClsPareteBase).Spess
        xIni = xNew
        Dim hh As Integer
        Dim Interf As ClsInterfaccia
        ' With Count = 5 this draws three lines, labelled 1, 2 and 3.
        For hh = 2 To gla.interfacce.Count - 1
            Interf = gla.interfacce(hh - 1)
            xNew = xIni + Interf.spess * (pic.Width - bSx - bDx) / DirectCast(gla.Parete, it.zenvozo.base.ClsPareteBase).Spess
            xIni = xNew
            If Interf.bCond Then
                g.DrawLine(Pens.Red, xNew, yt, xIni, yl)
            Else
                g.DrawLine(Pens.Black, xNew, yt, xIni, yl)
            End If
            g.DrawString((hh - 1).ToString, FontRound, Brushes.Black, xNew - 5, yl)
        Next hh

        g.Flush()
        pic.Image = bmp
        g.Dispose()
        FontRound.Dispose()

    End Sub

    '*******************************************************************
    '   Procedura GraficoTE
    ' Funzione: carica sul grafico le temperature esterne e le
    '           temperature superficiali esterna ed interna
    '*******************************************************************
    Public Sub GraficoTE(ByRef cht As System.Windows.Forms.DataVisualization.Charting.Chart, ByRef te As ClsTempEst)
        ' Only the points are cleared, not the series, so the chart must already hold at least
        ' three series; indexes 0, 1 and 2 get the three curves.
        Dim s As DataVisualization.Charting.Series
        For Each s In cht.Series
            s.Points.Clear()
        Next s

        ' With BclimaUte = 1 the X values are step numbers 1 to NrStep, and the three series
        ' receive TaeMis, TseMis and TsupEst.
        If te.BclimaUte = 1 Then

            Dim j As Integer
            Dim puntX As DataVisualization.Charting.DataPoint
            'Temp est clima
            For j = 1 To te.NrStep
                puntX = New DataVisualization.Charting.DataPoint
                ' Each value's text goes through VirgPunto before it is set as Y.
                puntX.SetValueXY(j, VirgPunto(te.TaeMis(j).ToString))
                cht.Series(0).Points.Add(puntX)
            Next j
            'Temp est clima misurata utente
            Dim punt1 As DataVisualization.Charting.DataPoint
            Dim i1 As Integer
            For i1 = 1 To te.NrStep
                punt1 = New DataVisualization.Charting.DataPoint
                punt1.SetValueXY(i1, VirgPunto(te.TseMis(i1).ToString))
                cht.Series(1).Points.Add(punt1)
            Next i1
            Dim i As Integer
            'Temp est calcolate
            For i = 1 To te.NrStep
                puntX = New DataVisualization.Charting.DataPoint
                puntX.SetValueXY(i, VirgPunto(te.TsupEst(i).ToString))

                cht.Series(2).Points.Add(puntX)
            Next i
        Else
            ' Otherwise 24 hourly points are plotted, or 8760 when BclimaAnno = 1.
            Dim Ntmp As Integer
            Ntmp = 24
            ' day starts at the Date default, midnight on 1 January of year 1, and moves one hour
            ' per point. Each "day/month" label therefore repeats for 24 points, and 8760 hours
            ' cover 1/1 to 31/12, since year 1 has no 29 February.
            Dim day As Date
            If te.BclimaAnno = 1 Then
                Ntmp = 8760
                ' Etich runs from 0 to 8760 and index 0 is unused; the same labels are the X
                ' values of all three series, so they share one category axis.
                Dim Etich(Ntmp) As String
                'Costruzione delle etichette anno
                Dim jj As Integer
                For jj = 1 To Ntmp
                    Etich(jj) = day.Day & "/" & day.Month
                    Dim punts As DataVisualization.Charting.DataPoint
                    punts = New DataVisualization.Charting.DataPoint
                    ' The yearly branch reads outdoor temperature from Prog.ClimaOra.TeOra; the
                    ' daily branch below reads Prog.Clima.TempOraEst instead.
                    punts.SetValueXY(Etich(jj), VirgPunto(Prog.ClimaOra.TeOra(jj).ToString))
                    cht.Series(0).Points.Add(punts)
                    day = day.AddHours(1)
                Next jj
                Dim ii As Integer
                'Temperature superficiali esterne
                For ii = 1 To Ntmp
                    Dim punts1 As DataVisualization.Charting.DataPoint
                    punts1 = New DataVisualization.Charting.DataPoint
                    punts1.SetValueXY(Etich(ii), VirgPunto(te.TsupEst(ii).ToString))
                    cht.Series(1).Points.Add(punts1)
                Next ii
                Dim ikk As Integer
                'Temperature superficiali interne
                For ikk = 1 To Ntmp
                    Dim punts3 As DataVisualization.Charting.DataPoint
                    punts3 = New DataVisualization.Charting.DataPoint
                    punts3.SetValueXY(Etich(ikk), VirgPunto(te.TsupInt(ikk).ToString))
                    cht.Series(2).Points.Add(punts3)
                Next ikk
            Else
                Dim kk As Integer
                'Temperature esterne giornaliere
                For kk = 1 To Ntmp
                    Dim puntg As DataVisualization.Charting.DataPoint
                    puntg = New DataVisualization.Charting.DataPoint
                    puntg.SetValueXY(kk, VirgPunto(Prog.Clima.TempOraEst(kk).ToString))
                    cht.Series(0).Points.Add(puntg)
                Next kk
                Dim kk1 As Integer
                'Temperature superficiali esterne
                For kk1 = 1 To Ntmp
                    Dim puntg1 As DataVisualization.Charting.DataPoint
                    puntg1 = New DataVisualization.Charting.DataPoint
                    puntg1.SetValueXY(kk1, VirgPunto(te.TsupEst(kk1).ToString))
                    cht.Series(1).Points.Add(puntg1)
                Next kk1
                Dim kk2 As Integer
                'Temperature superficiali interne
                For kk2 = 1 To Ntmp
                    Dim puntg2 As DataVisualization.Charting.DataPoint
                    puntg2 = New DataVisualization.Charting.DataPoint
                    puntg2.SetValueXY(kk2, VirgPunto(te.TsupInt(kk2).ToString))
                    cht.Series(2).Points.Add(puntg2)
                Next kk2
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the chart from scratch for the quantity chosen by bTipoGraf at node Index, one
    ''' point per hour. The codes are 0 temperature, 1 flux, 2 transmittance, 3 pressure, 4 relative
    ''' humidity, 5 accumulated condensate, 6 conductivity and 7 water content.
    ''' </summary>
    Public Sub GraficoDina(ByRef cht As System.Windows.Forms.DataVisualization.Charting.Chart, ByRef ef As ClsElFinDina, ByVal Index As Integer, ByVal bTipoGraf As Byte, ByVal bAnni As Byte)
        cht.Series.Clear()
        cht.Titles.Clear()
        Dim i As Integer
        Dim day As Date
        Dim r As Integer
        day = New Date(ef.DataIni.Ticks)

        ' Labels are built in plotting order: hours Nini to Nt get dates counted from DataIni,
        ' then hours 1 to Nini continue the count, so every plot starts at hour Nini and wraps
        ' round.
        Dim Etich(ef.Nt) As String
        For r = ef.Nini To ef.Nt
            Etich(r) = day.Day & "/" & day.Month
            day = day.AddHours(1)
        Next r
        For r = 1 To ef.Nini
            Etich(r) = day.Day & "/" & day.Month
            day = day.AddHours(1)
        Next r
        Dim punt As DataVisualization.Charting.DataPoint
        Select Case bTipoGraf
            Case 0
                ' With bAnni = 1 and TipoClima = 1, the quantity name becomes the chart title and
                ' each year gets its own series; otherwise one line series named after the
                ' quantity sits at index 0.
                If bAnni = 1 AndAlso ef.TipoClima = 1 Then
                    cht.Titles.Add("Temperatura [°C]")
                Else
                    cht.Series.Add("Temperatura [°C]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                End If
                ' TipoClima = 1 plots in wrapped order with date labels; any other value plots
                ' hours 1 to Nt with the hour number as X.
                If ef.TipoClima = 1 Then
                    If bAnni = 1 Then
                        Dim j As Integer, tmpini As Integer
                        For j = 1 To ef.Nanni - 1
                            cht.Series.Add("Anno " & j)
                            cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                            ' Year j covers hours 8760(j − 1) + Nini to 8760j + Nini inclusive,
                            ' 8761 points, so its end hour is also the next year's first point:
                            ' with Nini = 100, year 1 runs 100–8860 and year 2 starts at 8860.
                            ' Series j − 1 is the one just added, since series were cleared above
                            ' and titles are not series.
                            tmpini = 8760 * (j - 1) + ef.Nini
                            For i = tmpini To 8760 * j + ef.Nini
                                punt = New DataVisualization.Charting.DataPoint
                                punt.SetValueXY(Etich(i), VirgPunto(ef.T(i, Index).ToString))
                                cht.Series(j - 1).Points.Add(punt)
                            Next i
                        Next j
                        ' The last year runs from its start hour to Nt and then wraps through
                        ' hours 1 to Nini, all in the same series.
                        cht.Series.Add("Anno " & ef.Nanni)
                        cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                        For i = tmpini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.T(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.T(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                    Else
                        ' Single-series form: hours Nini to Nt, then 1 to Nini, all in series 0.
                        For i = ef.Nini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.T(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.T(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                    End If
                Else
                    ' Climates other than type 1 use the hour number as X and no date labels.
                    For i = 1 To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(i, VirgPunto(ef.T(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 1
                ' Flux follows the same branches as temperature, reading Phi instead of T.
                If bAnni = 1 AndAlso ef.TipoClima = 1 Then
                    cht.Titles.Add("Flusso [W/m²]")
                Else
                    cht.Series.Add("Flusso [W/m²]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                End If

                If ef.TipoClima = 1 Then
                    If bAnni = 1 Then
                        Dim j As Integer, tmpini As Integer
                        For j = 1 To ef.Nanni - 1
                            cht.Series.Add("Anno " & j)
                            cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                            tmpini = 8760 * (j - 1) + ef.Nini
                            For i = tmpini To 8760 * j + ef.Nini
                                punt = New DataVisualization.Charting.DataPoint
                                punt.SetValueXY(Etich(i), VirgPunto(ef.Phi(i, Index).ToString))
                                cht.Series(j - 1).Points.Add(punt)
                            Next i
                        Next j
                        cht.Series.Add("Anno " & ef.Nanni)
                        cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                        For i = tmpini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Phi(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Phi(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                    Else
                        For i = ef.Nini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Phi(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Phi(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                    End If
                Else
                    For i = 1 To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(i, VirgPunto(ef.Phi(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 2
                ' Transmittance follows the same branches again, reading Uc.
                If bAnni = 1 AndAlso ef.TipoClima = 1 Then
                    cht.Titles.Add("Trasmittanza [W/m²K]")
                Else
                    cht.Series.Add("Trasmittanza [W/m²K]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                End If
                If ef.TipoClima = 1 Then
                    If bAnni = 1 Then
                        Dim j As Integer, tmpini As Integer
                        For j = 1 To ef.Nanni - 1
                            cht.Series.Add("Anno " & j)
                            cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                            tmpini = 8760 * (j - 1) + ef.Nini
                            For i = tmpini To 8760 * j + ef.Nini
                                punt = New DataVisualization.Charting.DataPoint
                                punt.SetValueXY(Etich(i), VirgPunto(ef.Uc(i, Index).ToString))
                                cht.Series(j - 1).Points.Add(punt)
                            Next i
                        Next j
                        cht.Series.Add("Anno " & ef.Nanni)
                        cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                        For i = tmpini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Uc(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Uc(i, Index).ToString))
                            cht.Series(ef.Nanni - 1).Points.Add(punt)
                        Next i
                    Else
                        For i = ef.Nini To ef.Nt
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Uc(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                        For i = 1 To ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Uc(i, Index).ToString))
                            cht.Series(0).Points.Add(punt)
                        Next i
                    End If
                Else
                    For i = 1 To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(i, VirgPunto(ef.Uc(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 3
                ' From pressure onward, the per-year split depends on bAnni alone, whatever
                ' TipoClima is, and the other branch always uses date labels in wrapped order.
                If bAnni = 1 Then
                    cht.Titles.Add("Pressione [Pa]")
                    Dim j As Integer, tmpini As Integer
                    For j = 1 To ef.Nanni - 1
                        cht.Series.Add("Anno " & j)
                        cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (j - 1) + ef.Nini
                        For i = tmpini To 8760 * j + ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.P(i, Index).ToString))
                            cht.Series(j - 1).Points.Add(punt)
                        Next i
                    Next j
                    cht.Series.Add("Anno " & ef.Nanni)
                    cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                    For i = tmpini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.P(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.P(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                Else
                    Dim punt1 As DataVisualization.Charting.DataPoint
                    ' Two series here: saturation pressure at index 0, computed by PressSat from
                    ' the node temperature, and node pressure at index 1. Both are filled in the
                    ' same loop, so their points stay paired by hour.
                    cht.Series.Add("Pressione di saturazione [Pa]")
                    cht.Series.Add("Pressione [Pa]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    cht.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    For i = ef.Nini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.P(i, Index).ToString))
                        cht.Series(1).Points.Add(punt)
                        punt1 = New DataVisualization.Charting.DataPoint
                        punt1.SetValueXY(Etich(i), VirgPunto(PressSat(ef.T(i, Index), 0).ToString))
                        cht.Series(0).Points.Add(punt1)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.P(i, Index).ToString))
                        cht.Series(1).Points.Add(punt)
                        punt1 = New DataVisualization.Charting.DataPoint
                        punt1.SetValueXY(Etich(i), VirgPunto(PressSat(ef.T(i, Index), 0).ToString))
                        cht.Series(0).Points.Add(punt1)
                    Next i
                End If

            Case 4
                ' Relative humidity uses the same year-split or single-series layout as pressure,
                ' without a saturation curve.
                If bAnni = 1 Then
                    cht.Titles.Add("Umidità relativa [%]")
                    Dim j As Integer, tmpini As Integer
                    For j = 1 To ef.Nanni - 1
                        cht.Series.Add("Anno " & j)
                        cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (j - 1) + ef.Nini
                        For i = tmpini To 8760 * j + ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.UR(i, Index).ToString))
                            cht.Series(j - 1).Points.Add(punt)
                        Next i
                    Next j
                    cht.Series.Add("Anno " & ef.Nanni)
                    cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                    For i = tmpini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.UR(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.UR(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                Else
                    cht.Series.Add("Umidità relativa [%]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    For i = ef.Nini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.UR(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.UR(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 5
                ' Accumulated condensate, same layout, reading Ma.
                If bAnni = 1 Then
                    cht.Titles.Add("Condensa accumulata [g/m²]")
                    Dim j As Integer, tmpini As Integer
                    For j = 1 To ef.Nanni - 1
                        cht.Series.Add("Anno " & j)
                        cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (j - 1) + ef.Nini
                        For i = tmpini To 8760 * j + ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.Ma(i, Index).ToString))
                            cht.Series(j - 1).Points.Add(punt)
                        Next i
                    Next j
                    cht.Series.Add("Anno " & ef.Nanni)
                    cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                    For i = tmpini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.Ma(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.Ma(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                Else
                    cht.Series.Add("Condensa accumulata [g/m²]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    For i = ef.Nini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.Ma(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.Ma(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 6
                ' Conductivity, same layout, reading lambda.
                If bAnni = 1 Then
                    cht.Titles.Add("Conduttività [W/mK]")
                    Dim j As Integer, tmpini As Integer
                    For j = 1 To ef.Nanni - 1
                        cht.Series.Add("Anno " & j)
                        cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (j - 1) + ef.Nini
                        For i = tmpini To 8760 * j + ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.lambda(i, Index).ToString))
                            cht.Series(j - 1).Points.Add(punt)
                        Next i
                    Next j
                    cht.Series.Add("Anno " & ef.Nanni)
                    cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                    For i = tmpini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.lambda(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.lambda(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                Else
                    cht.Series.Add("Conduttività [W/mK]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    For i = ef.Nini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.lambda(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.lambda(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
            Case 7
                ' Water content, same layout, reading W.
                If bAnni = 1 Then
                    cht.Titles.Add("Contenuto d'acqua [kg/m³]")
                    Dim j As Integer, tmpini As Integer
                    For j = 1 To ef.Nanni - 1
                        cht.Series.Add("Anno " & j)
                        cht.Series(j - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        tmpini = 8760 * (j - 1) + ef.Nini
                        For i = tmpini To 8760 * j + ef.Nini
                            punt = New DataVisualization.Charting.DataPoint
                            punt.SetValueXY(Etich(i), VirgPunto(ef.W(i, Index).ToString))
                            cht.Series(j - 1).Points.Add(punt)
                        Next i
                    Next j
                    cht.Series.Add("Anno " & ef.Nanni)
                    cht.Series(ef.Nanni - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    tmpini = 8760 * (ef.Nanni - 1) + ef.Nini
                    For i = tmpini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.W(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.W(i, Index).ToString))
                        cht.Series(ef.Nanni - 1).Points.Add(punt)
                    Next i

                Else
                    cht.Series.Add("Contenuto d'acqua [kg/m³]")
                    cht.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    For i = ef.Nini To ef.Nt
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.W(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                    For i = 1 To ef.Nini
                        punt = New DataVisualization.Charting.DataPoint
                        punt.SetValueXY(Etich(i), VirgPunto(ef.W(i, Index).ToString))
                        cht.Series(0).Points.Add(punt)
                    Next i
                End If
        End Select
    End Sub

    '*******************************************************************
    '   Procedura GraficoTE
    ' Funzione: disegna il grafico orario della temperatura esterna e
    '           delle temperature superficiali esterna ed interna
    '*******************************************************************
    Public Sub GraficoTE(ByRef pic As System.Windows.Forms.PictureBox, ByRef te As ClsTempEst, Optional ByVal sFile As String = "", Optional ByVal largh As Integer = 0, Optional ByVal alt As Integer = 0)
        ' Draws a 24-hour graph of outdoor temperature (black), TsupEst (red) and TsupInt (green).
        ' With no PictureBox the size comes from largh and alt, and the bitmap is only kept if
        ' sFile is given.
        Dim grafLarg, grafAlt As Integer
        Dim i As Integer
        Dim tempMax As Integer

        If pic Is Nothing Then
            grafLarg = largh
            grafAlt = alt
        Else
            grafLarg = pic.ClientSize.Width
            grafAlt = pic.ClientSize.Height
        End If

        ' The bitmap is created at the client size, so drawing coordinates match the control pixel
        ' for pixel.
        Dim bmp As New Bitmap(grafLarg, grafAlt)
        Dim g As Graphics
        g = Graphics.FromImage(bmp)

        Dim Brush As Brush
        ' The surround is white for file output and applCol.ColSfondo on screen; the plot area
        ' itself is always filled white.
        If pic Is Nothing Then
            Brush = New SolidBrush(Color.White)
        Else
            Brush = New SolidBrush(applCol.ColSfondo)
        End If
        Dim PenAss As Pen
        PenAss = New Pen(Color.Black, 2)
        Dim RedPen As Pen
        RedPen = New Pen(Color.Red, 2)
        Dim GreenPen As Pen
        GreenPen = New Pen(Color.Green, 2)
        Dim font As Font

        font = New Font("MS Sans Serif", 8.25, FontStyle.Regular)
        'bordo in pixel dello schermo grafico
        Dim Bord As Integer
        Bord = 30
        'calcolo il massimo della scala delle temperature
        For i = 1 To 24
            ' tempMax rises in steps of 10 until it is above every TsupEst from hour 1 to 24: a
            ' maximum of 23.4 gives 30, and exactly 20 also gives 30. The scale always starts at
            ' 0, and only TsupEst sets its top.
            Do While te.TsupEst(i) >= tempMax
                tempMax = tempMax + 10
            Loop
        Next i
        ' If no TsupEst value reaches 0, the top stays 0; everything created so far is released
        ' and nothing is drawn or saved.
        If tempMax = 0 Then
            g.Dispose()
            bmp.Dispose()
            PenAss.Dispose()
            RedPen.Dispose()
            GreenPen.Dispose()
            Brush.Dispose()
            font.Dispose()
            Exit Sub
        End If
        Dim scaleH, scaleV, scaleT As Single

        ' scaleT is pixels per degree: a 300-pixel height and tempMax 30 give 240 / 30 = 8.
        scaleT = (grafAlt - 2 * Bord) / tempMax

        'disegno il riquadro
        g.FillRectangle(Brush, 0, 0, grafLarg, grafAlt)
        g.FillRectangle(Brushes.White, Bord, Bord, grafLarg - (2 * Bord), grafAlt - (2 * Bord))

        'Grafico le linee orizzontali delle temperature
        scaleH = (grafAlt - 2 * Bord) / 5
        ' Four horizontal lines at fifths, labelled i·tempMax/5 from the bottom (6, 12, 18 and 24
        ' °C for tempMax 30). After them come five vertical lines at sixths, labelled 4h to 20h.
        For i = 1 To 4
            g.DrawLine(Pens.Blue, Bord, Bord + i * scaleH, grafLarg - Bord, Bord + i * scaleH)
            'Nome incremento
            g.DrawString((CStr(i * tempMax / 5) & "°C"), font, Brushes.Black, 0, grafAlt - Bord - scaleH * i - 4)
        Next i
        'Grafico le linee verticali dell'ora
        scaleV = (grafLarg - 2 * Bord) / 6
        For i = 1 To 5
            g.DrawLine(Pens.Blue, Bord + i * scaleV, Bord, Bord + i * scaleV, grafAlt - Bord)
            'Nome incremento
            g.DrawString((CStr(i * 4) & "h"), font, Brushes.Black, Bord + i * scaleV - 10, grafAlt - 25)
        Next i
        'Riquadro principale
        g.DrawRectangle(Pens.Black, Bord, Bord, grafLarg - (2 * Bord), grafAlt - (2 * Bord))

        'Faccio il grafico all'interno del case seguendo le ore da 1 a 24
        scaleV = (grafLarg - (2 * Bord)) / 24
        ' scaleV now holds the width of one hour, 1/24 of the plot. The points cover hours 0 to
        ' 24, so each source array needs 25 entries.
        Dim Xpre, Xnew As Single
        Dim YTaPre, YTaNew As Single
        Dim yClbPre, yClbNew As Single
        Dim yClaPre, yClaNew As Single

        Xpre = Bord
        ' Each curve starts at hour 0 on the left frame; each later point adds the scaled change
        ' from the previous hour, subtracted because y grows downward.
        YTaPre = grafAlt - Bord - (scaleT * Prog.Clima.TempOraEst(0))
        yClaPre = grafAlt - Bord - (scaleT * te.TsupEst(0))
        yClbPre = grafAlt - Bord - (scaleT * te.TsupInt(0))

        'Parte dalla seconda ora
        For i = 1 To 24
            Xnew = Xpre + scaleV
            YTaNew = YTaPre - CSng(scaleT * (Prog.Clima.TempOraEst(i) - Prog.Clima.TempOraEst(i - 1)))
            g.DrawLine(PenAss, Xpre, YTaPre, Xnew, YTaNew)
            yClaNew = yClaPre - CSng(scaleT * (te.TsupEst(i) - te.TsupEst(i - 1)))
            g.DrawLine(RedPen, Xpre, yClaPre, Xnew, yClaNew)
            yClbNew = yClbPre - CSng(scaleT * (te.TsupInt(i) - te.TsupInt(i - 1)))
            g.DrawLine(GreenPen, Xpre, yClbPre, Xnew, yClbNew)
            Xpre = Xnew
            YTaPre = YTaNew
            yClaPre = yClaNew
            yClbPre = yClbNew

        Next i


        g.Flush()
        ' The image may be both shown and saved in the same call.
        If pic IsNot Nothing Then
            pic.Image = bmp
        End If
        If Not String.IsNullOrEmpty(sFile) Then
            bmp.Save(sFile, Imaging.ImageFormat.Jpeg)
        End If

        g.Flush()
        g.Dispose()
        PenAss.Dispose()
        font.Dispose()
    End Sub


    ' *******************************************************************
    '   FUNZIONI DISEGNO GRAFICO CONDENSA ACCUMULATA
    ' *******************************************************************
    Public Sub GraficoCond(ByRef pic As System.Windows.Forms.PictureBox, ByRef vap As ClsGlaser, Optional ByVal sFile As String = "", Optional ByVal largh As Integer = 0, Optional ByVal alt As Integer = 0)

        ' Draws accumulated condensate for each interface with bCond set as 12 points across a
        ' fixed 300 × 150 plot at (30, 30), whatever the bitmap size, with a coloured legend to
        ' the right.
        Dim grafLarg, grafAlta As Integer
        If pic Is Nothing Then
            grafLarg = largh
            grafAlta = alt
        Else
            grafLarg = pic.ClientSize.Width
            grafAlta = pic.ClientSize.Height
        End If


        Dim bmp As New Bitmap(grafLarg, grafAlta)
        Dim g As Graphics
        g = Graphics.FromImage(bmp)

        Dim Brush As Brush
        If pic Is Nothing Then
            Brush = New SolidBrush(Color.White)
        Else
            Brush = New SolidBrush(applCol.ColSfondo)
        End If
        Dim drawPen As Pen = New Pen(Color.Black, 0.3)

        Dim FontSize As Single = 7.5
        Dim FontRound As Font
        ' format's Alignment is switched between right, centre and left below to place the axis
        ' numbers, month names and legend text.
        Dim format As System.Drawing.StringFormat = CType(System.Drawing.StringFormat.GenericDefault.Clone(), System.Drawing.StringFormat)

        FontRound = New Font("MS Sans Serif", FontSize, FontStyle.Regular)
        Dim i As Integer
        Dim MaMax As Double

        Dim BordLeft As Integer 'scostamento da sinistra del grafico
        Dim BordSopr As Integer ' scostamento superiore del grafico
        Dim PosVerti As Integer  'Posizione verticale della scritta sugli strati
        Dim GraLarg As Integer ' larghezza del grafico
        Dim Graalt As Integer ' altezza del grafico

        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ' *     SCOSTAMENTI DEL GRAFICO
        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *

        GraLarg = 300
        Graalt = 150
        BordLeft = 30
        BordSopr = 30
        PosVerti = BordSopr

        ' The scale top is vap.MaMax raised by steps of 0.1 from its truncated value: 0.237 goes
        ' 0, 0.1, 0.2, 0.3 and stops at 0.3. A top of 0 or less skips everything inside the frame.
        MaMax = Fix(vap.MaMax)
        Do While MaMax < vap.MaMax
            MaMax = MaMax + 0.1
        Loop

        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ' *    COMPILAZIONE DEL GRAFICO VERO E PROPRIO
        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *

        g.FillRectangle(Brush, 0, 0, grafLarg, grafAlta)
        g.FillRectangle(Brushes.White, BordLeft, BordSopr, GraLarg, Graalt)
        g.DrawRectangle(drawPen, BordLeft, BordSopr, GraLarg, Graalt)

        Dim LY As Integer 'contatore delle interfacce con condensa
        Dim YAx As Integer
        Dim X As Integer
        Dim XPre, YPre, YNew As Integer
        Dim j As Integer
        Dim deltaX As Integer
        Dim deltaY As Integer

        ' Values are rounded on assignment to Integer: deltaY = 150 / 5 = 30, while deltaX = 300 /
        ' 11 ≈ 27.27 becomes 27. Eleven steps thus reach x = 327 rather than 330, which is why the
        ' last step is forced onto the right frame.
        deltaY = Graalt / 5
        deltaX = GraLarg / 11

        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ' * GRAFICA linee delle ordinate *************
        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        format.Alignment = StringAlignment.Far
        If MaMax > 0 Then
            ' Labels are multiplied by 1000 for [g/m²]: a top of 0.3 gives 60, 120, 180 and 240 on
            ' the lines and 300 at the top, right-aligned against the frame.
            For i = 1 To 4 'First loop draws the blue lines and the numbers
                ' Draws the horizontal lines
                YAx = BordSopr + Graalt - (deltaY * i)
                g.DrawLine(Pens.Blue, BordLeft, YAx, BordLeft + GraLarg, YAx)
                ' Draws the axes numbers
                g.DrawString(((1000 * i * MaMax) / 5).ToString("0"), FontRound, Brushes.Black, BordLeft, YAx - FontRound.Height / 2, format)
            Next i

            g.DrawString((1000 * MaMax).ToString("0"), FontRound, Brushes.Black, BordLeft, BordSopr - FontRound.Height / 2, format)
            format.Alignment = StringAlignment.Center
            g.DrawString("[g/m²]", FontRound, Brushes.Black, BordLeft - 13, BordSopr - FontRound.Height / 2 - 15, format)

            ' Twelve month names are centred under x = 30 + 27·i for i = 0 to 11, so the last sits
            ' at 327; only the 10 inner positions get a vertical line, the two ends lying on or
            ' near the frame.
            For i = 0 To 11  'Second loop draws the vertical lines and the months
                X = BordLeft + deltaX * i
                If i > 0 AndAlso i < 11 Then
                    g.DrawLine(Pens.Blue, X, BordSopr, X, BordSopr + Graalt)
                End If

                ' The Mese index runs 10, 11, 12, 1, 2 … 9 for i = 0 to 11, and each name is cut
                ' to its first three characters.
                g.DrawString(Mese(IIf(i < 3, i + 10, i - 2)).Substring(0, 3), FontRound, Brushes.Black, X, BordSopr + Graalt, format)
            Next i

            format.Alignment = StringAlignment.Near

            ' This next loop graphs each interface with condensation

            For i = 1 To vap.interfacce.Count
                drawPen.Width = 2

                Dim interf As ClsInterfaccia
                interf = vap.interfacce(i - 1)  '   Selects every interface

                ' LY counts only the interfaces actually drawn, and it chooses both the curve
                ' colour and the legend row.
                If interf.bCond Then
                    LY = LY + 1

                    Dim RR, VV, BB As Integer
                    ' decido il colore in base a LY
                    RR = 0   ' Red
                    VV = 0   ' Green
                    BB = 0   ' Blue
                    ' An LY below 7 is split into three bits: red = LY \ 4, green the next bit,
                    ' blue the last. So 1 is blue, 2 green, 3 cyan, 4 red, 5 magenta and 6 yellow;
                    ' from 7 on every curve is black.
                    If LY < 7 Then
                        RR = LY \ 4
                        Dim resto As Integer = LY - 4 * RR

                        VV = resto \ 2
                        ' Blue
                        BB = resto - 2 * VV
                    End If

                    ' Each legend row sits one font height plus 4 pixels below the previous one,
                    ' starting below the top margin.
                    PosVerti = PosVerti + FontRound.Height + 4

                    XPre = BordLeft
                    ' interf.Ma is read at indexes 1 to 12, one per tick. y is the value's share
                    ' of the scale top times the plot height, measured up from the bottom and
                    ' converted to whole pixels.
                    YPre = BordSopr + Graalt - (interf.Ma(1) * Graalt / MaMax)  ' estremo iniziale

                    drawPen.Color = Color.FromArgb(RR * 255, VV * 255, BB * 255)
                    Brush = New SolidBrush(drawPen.Color)

                    ' The first interface is labelled as the outer surface, the last as the inner
                    ' surface, and the rest as "Interfaccia n" with n = i − 1.
                    If i = 1 Then
                        g.DrawString("Superficie esterna", FontRound, Brush, BordLeft + GraLarg + 61, PosVerti - FontRound.GetHeight / 2, format)
                    ElseIf i = vap.interfacce.Count Then
                        g.DrawString("Superficie interna", FontRound, Brush, BordLeft + GraLarg + 61, PosVerti - FontRound.GetHeight / 2, format)
                    Else
                        g.DrawString("Interfaccia " & (i - 1), FontRound, Brush, BordLeft + GraLarg + 61, PosVerti - FontRound.GetHeight / 2, format)
                    End If

                    ' A 30-pixel stroke in the curve's colour is drawn right of the plot, beside
                    ' its legend name.
                    g.DrawLine(drawPen, BordLeft + GraLarg + 30, PosVerti, BordLeft + GraLarg + 60, PosVerti)

                    ' j from 2 to 12 draws 11 segments; at j = 12 the segment ends exactly on the
                    ' right frame.
                    For j = 2 To 12  ' Loop 11 times

                        X = XPre + deltaX
                        If j = 12 Then
                            X = BordLeft + GraLarg
                        End If
                        YNew = BordSopr + Graalt - (interf.Ma(j) * Graalt / MaMax)
                        g.DrawLine(drawPen, XPre, YPre, X, YNew)

                        XPre = X
                        YPre = YNew
                    Next j
                End If
            Next i  '    'Repeats for every interface

        End If


        g.Flush()
        If pic IsNot Nothing Then
            pic.Image = bmp
        End If
        If Not String.IsNullOrEmpty(sFile) Then
            bmp.Save(sFile, Imaging.ImageFormat.Jpeg)
        End If

        g.Flush()
        g.Dispose()
        drawPen.Dispose()
        FontRound.Dispose()

    End Sub

    ' *******************************************************************
    '   FUNZIONI DISEGNO GRAFICI INTERFACCE           09/09/2002 *
    ' *******************************************************************
    Public Sub GrafGlaser(ByRef Index As Integer, ByRef pic As System.Windows.Forms.PictureBox, ByRef vap As ClsGlaser, Optional ByVal sFile As String = "", Optional ByVal largh As Integer = 0, Optional ByVal alt As Integer = 0)

        ' Draws two 200 × 165 plots side by side for one Glaser result: temperature on the left,
        ' and on the right vapour pressure (black), saturation pressure (green) and relative
        ' humidity (red), each across the wall thickness. Curves are drawn only when Index is
        ' above 0.
        Dim grafLarg, grafAlta As Integer
        If pic Is Nothing Then
            grafLarg = largh
            grafAlta = alt
        Else
            grafLarg = pic.ClientSize.Width
            grafAlta = pic.ClientSize.Height
        End If

        Dim bmp As New Bitmap(grafLarg, grafAlta)
        Dim g As Graphics
        g = Graphics.FromImage(bmp)

        Dim Brush As Brush
        If pic Is Nothing Then
            Brush = New SolidBrush(Color.White)
        Else
            Brush = New SolidBrush(applCol.ColSfondo)
        End If
        Dim drawPen As Pen = New Pen(Color.Black, 0.3)

        Dim FontSize As Single = 7.5
        Dim FontRound As Font
        Dim format As System.Drawing.StringFormat = CType(System.Drawing.StringFormat.GenericDefault.Clone(), System.Drawing.StringFormat)

        FontRound = New Font("MS Sans Serif", FontSize, FontStyle.Regular)

        g.FillRectangle(Brush, 0, 0, grafLarg, grafAlta)

        Dim i As Integer
        Dim Press As Double
        Dim Tempe As Double
        Dim spaiint As Single
        Dim deltaxMat As Single
        Dim deltaxint As Single
        Dim deltayMat As Single
        Dim deltaxTMp As Single
        Dim deltaxPrMp As Single
        Dim deltaxPsMp As Single
        Dim deltaxURMp As Single
        Dim Gralarg As Integer = 200
        Dim graAlt As Integer = 165
        Dim bordleft As Integer = 15
        ' Spco is the left edge of the pressure plot: 30 + 15 + 200 = 245.
        Dim Spco As Integer = 30 + bordleft + Gralarg
        Dim Spta As Integer
        ' Spta is still 0 when read on the right, so it works out to 60 + 15 + 400 = 475, the x at
        ' which the humidity labels are right-aligned beyond the pressure plot.
        Spta = 60 + bordleft + Spta + 2 * Gralarg
        Dim bordtop As Integer = 40
        ' scritTitolo is the y of the thickness caption, one font height plus 2 pixels below the
        ' bottom of the plots.
        Dim scritTitolo As Integer = graAlt + bordtop + FontRound.Height + 2


        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ' GRAFICA LE INTERFACCE IN REGIME STAZIONARIO SU SCREEN
        ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        Dim interf As ClsInterfaccia
        format.Alignment = StringAlignment.Center
        g.FillRectangle(Brush, 0, 0, grafLarg, grafAlta)
        g.FillRectangle(Brushes.White, bordleft, bordtop, Gralarg, graAlt)
        g.FillRectangle(Brushes.White, Spco, bordtop, Gralarg, graAlt)
        drawPen.Color = Color.Blue
        deltayMat = graAlt / 5
        For i = 1 To 4   ' traccio le linee orizzontali per l'orientamento
            g.DrawLine(drawPen, bordleft, bordtop + deltayMat * i, bordleft + Gralarg, bordtop + deltayMat * i) ' Grafico temperature
            g.DrawLine(drawPen, Spco, bordtop + deltayMat * i, Spco + Gralarg, bordtop + deltayMat * i) ' Grafico pressioni
        Next i
        ' deltaxMat is pixels per metre: 200 divided by the wall thickness.
        deltaxMat = Gralarg / DirectCast(vap.Parete, it.zenvozo.base.ClsPareteBase).Spess
        Dim sppprec As Single
        sppprec = 0
        Dim mat As it.zenvozo.base.ClsMateriale
        ' Layer boundaries are drawn in both plots except after the last layer, whose end is the
        ' frame. Each boundary is labelled with the cumulative thickness in cm, so layers of 0.02
        ' and 0.20 m give 2 and 22.
        For i = 1 To DirectCast(vap.Parete, it.zenvozo.base.ClsPareteBase).materiali.Count
            mat = DirectCast(vap.Parete, it.zenvozo.base.ClsPareteBase).materiali(i - 1)
            sppprec = sppprec + CSng(mat.Spess)
            deltaxint = sppprec * deltaxMat
            If i < DirectCast(vap.Parete, it.zenvozo.base.ClsPareteBase).materiali.Count Then
                g.DrawLine(drawPen, bordleft + deltaxint, bordtop, bordleft + deltaxint, bordtop + graAlt) '   linea separazione materiale sul grafico temperature
                g.DrawLine(drawPen, Spco + deltaxint, bordtop, Spco + deltaxint, bordtop + graAlt) '   linea separazione materiale sul grafico pressioni
            End If
            g.DrawString((sppprec * 100).ToString("0"), FontRound, Brushes.Black, bordleft + deltaxint, bordtop + graAlt, format) ' segna lo spessore della fine per il grafico temperature
            g.DrawString((sppprec * 100).ToString("0"), FontRound, Brushes.Black, Spco + deltaxint, bordtop + graAlt, format) ' segna lo spessore della fine per il grafico pressioni
        Next
        ' sppprec is reused here as a pixel offset, 0.3 × 165 = 49.5 below the top, for the red
        ' reference line across the pressure plot.
        sppprec = graAlt * 0.3
        drawPen.Color = Color.Red
        g.DrawLine(drawPen, Spco, bordtop + sppprec, Spco + Gralarg, bordtop + sppprec) ' linea di riferimento sul grafico pressioni
        g.DrawString("0", FontRound, Brushes.Black, bordleft, bordtop + graAlt, format) 'Scrive il numero 0 sullo spessore del grafico temperature
        g.DrawString("0", FontRound, Brushes.Black, Spco, bordtop + graAlt, format) ' Scrive il numero 0 sullo spessore del grafico pressioni

        g.DrawString("Spessore [cm]", FontRound, Brushes.Black, bordleft, scritTitolo, StringFormat.GenericDefault)  ' Scrive sotto lo spessore sinistra
        g.DrawString("Spessore [cm]", FontRound, Brushes.Black, Spco, scritTitolo, StringFormat.GenericDefault)  ' scrive sotto lo spess. del secondo grafico

        ' The three-line heading above the pressure plot and the temperature title are written in
        ' bold; the regular font is then restored for the axis values.
        FontRound.Dispose()
        FontRound = New Font("MS Sans Serif", FontSize, FontStyle.Bold)
        g.DrawString("Pressione di saturazione [Pa]", FontRound, Brushes.Green, Spco, 0, StringFormat.GenericDefault)
        drawPen.Color = Color.Black

        g.DrawString("Temperatura [°C]", FontRound, Brushes.Black, bordleft, bordtop - FontRound.Height - 5, StringFormat.GenericDefault)
        g.DrawString("Pressione nell'interfaccia [Pa]", FontRound, Brushes.Black, Spco, FontRound.Height, StringFormat.GenericDefault)
        g.DrawString("Umidità relativa [%]", FontRound, Brushes.Red, Spco, 2 * FontRound.Height, StringFormat.GenericDefault)
        FontRound.Dispose()
        FontRound = New Font("MS Sans Serif", FontSize, FontStyle.Regular)

        If Index > 0 Then
            ' Tempe rises in steps of 5 until it exceeds every interface temperature at Index by
            ' more than 1, and Press in steps of 500 until it exceeds every saturation pressure by
            ' more than 100. A top temperature of 18.5 gives 20; one of 19.2 gives 25.
            Tempe = 0 : Press = 0
            For Each interf In vap.interfacce
                Do While Tempe <= interf.Temp(Index) + 1
                    Tempe = Tempe + 5
                Loop
                Do While Press <= interf.PressS(Index) + 100
                    Press = Press + 500
                Loop
            Next
            ' Scrive sul lato sin dei grafici
            format.Alignment = StringAlignment.Far
            deltayMat = graAlt / 5
            ' Each plot gets five labels at fifths of its height (i·Tempe/5 and i·Press/5), plus
            ' humidity in 20 % steps; the last label sits on the top frame.
            For i = 1 To 5
                deltaxTMp = bordtop + graAlt - (i * deltayMat)
                g.DrawString(((i * Tempe) / 5).ToString, FontRound, Brushes.Black, bordleft, deltaxTMp, format)
                g.DrawString(((i * Press) / 5).ToString, FontRound, Brushes.Black, Spco, deltaxTMp, format)
                g.DrawString(((i * 100) / 5).ToString & "%", FontRound, Brushes.Red, Spta, deltaxTMp, format)
            Next i
            drawPen.Dispose()
            drawPen = New Pen(Color.Black, 3)  ' Linea di grafica 3 pixel

            Dim intPrec As ClsInterfaccia
            intPrec = vap.interfacce(0)
            spaiint = bordleft
            ' The curves start after the first Bvent layers: spaiint begins at the left margin
            ' plus their scaled thickness.
            For i = 1 To vap.Parete.Bvent
                mat = DirectCast(vap.Parete, it.zenvozo.base.ClsPareteBase).materiali(i - 1)
                spaiint = spaiint + CSng(mat.Spess * deltaxMat)
            Next i

            ' The first interface gives the starting y of all four curves. Humidity is Press /
            ' PressS times the plot height, so a ratio of 1 reaches the top frame and 0.6 gives y
            ' = 40 + 165 − 99 = 106.
            deltaxPrMp = bordtop + graAlt - (intPrec.Temp(Index) * graAlt) / Tempe
            deltaxURMp = bordtop + graAlt - (intPrec.Press(Index) * graAlt) / Press
            deltaxPsMp = bordtop + graAlt - (intPrec.PressS(Index) * graAlt) / Press
            deltaxTMp = bordtop + graAlt - ((intPrec.Press(Index) / intPrec.PressS(Index) * graAlt))
            Dim deltaPresurplus As Single
            Dim deltaPressurplus As Single
            Dim deltaTempplus As Single
            Dim deltaURplus As Single
            ' Each later interface adds its scaled spess to x and ends one segment per curve. The
            ' pressure plot reuses the same x shifted by Spco − bordleft, because spaiint already
            ' includes bordleft.
            For i = 2 To vap.interfacce.Count
                intPrec = vap.interfacce(i - 1)
                deltaxint = spaiint + intPrec.spess * deltaxMat
                deltaTempplus = bordtop + graAlt - (intPrec.Temp(Index) * graAlt) / Tempe
                deltaPresurplus = bordtop + graAlt - (intPrec.Press(Index) * graAlt) / Press
                deltaPressurplus = bordtop + graAlt - (intPrec.PressS(Index) * graAlt) / Press
                ' A zero saturation pressure sets the humidity y to 0 instead of dividing by it.
                If intPrec.PressS(Index) = 0 Then
                    deltaURplus = 0
                Else
                    deltaURplus = bordtop + graAlt - ((intPrec.Press(Index) / intPrec.PressS(Index) * graAlt))
                End If
                drawPen.Color = Color.Black
                g.DrawLine(drawPen, spaiint, deltaxPrMp, deltaxint, deltaTempplus)
                g.DrawLine(drawPen, Spco - bordleft + spaiint, deltaxURMp, Spco - bordleft + deltaxint, deltaPresurplus)
                drawPen.Color = Color.Green
                g.DrawLine(drawPen, Spco - bordleft + spaiint, deltaxPsMp, Spco - bordleft + deltaxint, deltaPressurplus)
                drawPen.Color = Color.Red
                g.DrawLine(drawPen, Spco - bordleft + spaiint, deltaxTMp, Spco - bordleft + deltaxint, deltaURplus)

                ' Each end point becomes the start of the next segment for all four curves.
                spaiint = deltaxint
                deltaxPrMp = deltaTempplus
                deltaxURMp = deltaPresurplus
                deltaxPsMp = deltaPressurplus
                deltaxTMp = deltaURplus
            Next i
        End If

        ' The frames are drawn last, black and 1 pixel wide, over the ends of the curves.
        drawPen.Width = 1
        drawPen.Color = Color.Black

        g.DrawRectangle(drawPen, bordleft, bordtop, Gralarg, graAlt)
        g.DrawRectangle(drawPen, Spco, bordtop, Gralarg, graAlt)
        g.Flush()
        ' As in GraficoTE, the image may be both shown in the control and saved as JPEG.
        If pic IsNot Nothing Then
            pic.Image = bmp
        End If
        If Not String.IsNullOrEmpty(sFile) Then
            bmp.Save(sFile, Imaging.ImageFormat.Jpeg)
        End If

        g.Flush()
        g.Dispose()
        drawPen.Dispose()
        FontRound.Dispose()

    End Sub

End Module
