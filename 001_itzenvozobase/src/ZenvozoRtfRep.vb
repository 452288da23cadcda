Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports MigraDoc.DocumentObjectModel
Imports PdfSharp.Fonts
Imports MD = MigraDoc.DocumentObjectModel

''' <summary>Scrittura della relazione (MigraDoc): testo, pedici e simboli, esiti delle verifiche, grafici.</summary>
Public NotInheritable Class ZenvozoRtfRep
    Public Shared ReadOnly lightGray As MD.Color = Colors.LightGray

    ''' <summary>Lettere greche nella posizione delle lettere latine del carattere Symbol.</summary>
    Private Const Latino As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Private Const Greco As String = "αβχδεφγηιϕκλμνοπθρστυϖωξψζΑΒΧΔΕΦΓΗΙϑΚΛΜΝΟΠΘΡΣΤΥςΩΞΨΖ"

    Private Sub New()
    End Sub

    ''' <summary>Aggiunge il testo e restituisce il paragrafo, per concatenare le chiamate.</summary>
    Public Shared Function T(p As Paragraph, testo As String) As Paragraph
        p.AddText(testo)
        Return p
    End Function

    ''' <summary>
    ''' Aggiunge il testo con lo stile (se il documento lo ha) o il carattere di nome stile. Con lo stile "sym" le lettere
    ''' latine diventano le greche che il carattere Symbol vi disegna ("y" → ψ), leggibili con qualsiasi carattere.
    ''' </summary>
    Public Shared Function FT(p As Paragraph, testo As String, stile As String) As Paragraph
        If p.Document IsNot Nothing AndAlso p.Document.Styles.GetIndex(stile) >= 0 Then
            If stile = "sym" Then testo = String.Concat(testo.Select(Function(ch) If(Latino.IndexOf(ch) < 0, ch, Greco(Latino.IndexOf(ch)))))
            p.AddFormattedText(testo, stile)
        Else
            p.AddFormattedText(testo, New MD.Font(stile))
        End If
        Return p
    End Function

    ''' <summary>Aggiunge il simbolo dell'esito (ZenvozoRif.SetComparisonResult) nel suo colore.</summary>
    Public Shared Function V(p As Paragraph, esito As Integer) As Paragraph
        Dim r = ZenvozoRif.SetComparisonResult(CByte(esito))
        p.AddFormattedText(r.Item1.ToString, New MD.Font(r.Item3.Name) With {.Bold = r.Item3.Bold, .Color = MD.Color.FromRgb(r.Item2.R, r.Item2.G, r.Item2.B)})
        Return p
    End Function

    ''' <summary>Aggiunge il grafico come immagine PNG larga larghezza cm (a capo se il paragrafo ha già del testo).</summary>
    Public Shared Function C(p As Paragraph, chart As Chart, larghezza As Double) As Paragraph
        Using ms As New MemoryStream
            chart.SaveImage(ms, ChartImageFormat.Png)
            If p.Elements.Count > 0 Then p.AddLineBreak()
            Dim img = p.AddImage("base64:" & Convert.ToBase64String(ms.ToArray))
            img.Width = Unit.FromCentimeter(larghezza)
            img.LockAspectRatio = True
        End Using
        Return p
    End Function
End Class

''' <summary>Accesso alle celle delle tabelle della relazione per riga e colonna.</summary>
Public Module ZenvozoTabelle
    <Extension>
    Public Function Cell(tab As MigraDoc.DocumentObjectModel.Tables.Table, r As Integer, c As Integer) As MigraDoc.DocumentObjectModel.Tables.Cell
        Return tab(r, c)
    End Function
End Module

''' <summary>
''' Caratteri per i PDF fuori da Windows: Arial/Helvetica → Liberation Sans, Times → Liberation Serif, Courier → Liberation Mono,
''' ogni altro (Symbol, DejaVu Sans...) → DejaVu Sans. In Windows valgono i caratteri del sistema.
''' </summary>
Friend NotInheritable Class FontDiSistema
    Implements IFontResolver

    Private Shared ReadOnly Cartelle As String() = {"/usr/share/fonts/truetype/liberation", "/usr/share/fonts/truetype/liberation2",
        "/usr/share/fonts/truetype/dejavu", Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
    Private Shared ReadOnly blocco As New Object

    ''' <summary>Imposta una sola volta il risolutore dei caratteri di PDFsharp.</summary>
    Public Shared Sub Imposta()
        SyncLock blocco
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                GlobalFontSettings.UseWindowsFontsUnderWindows = True
            ElseIf GlobalFontSettings.FontResolver Is Nothing Then
                GlobalFontSettings.FontResolver = New FontDiSistema
            End If
        End SyncLock
    End Sub

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim f As String = familyName.ToLowerInvariant
        Dim nome As String = If(f.StartsWith("arial") OrElse f.StartsWith("helvetica"), "LiberationSans",
            If(f.StartsWith("times"), "LiberationSerif", If(f.StartsWith("courier"), "LiberationMono", "DejaVuSans")))
        If nome = "DejaVuSans" Then Return New FontResolverInfo(nome & If(bold, "-Bold", "") & If(italic, If(bold, "Oblique", "-Oblique"), ""))
        Return New FontResolverInfo(nome & If(bold, If(italic, "-BoldItalic", "-Bold"), If(italic, "-Italic", "-Regular")))
    End Function

    ''' <summary>Il file del carattere; se manca, DejaVu Sans.</summary>
    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        For Each c In Cartelle
            Dim f As String = Path.Combine(c, faceName & ".ttf")
            If File.Exists(f) Then Return File.ReadAllBytes(f)
        Next
        Return If(faceName = "DejaVuSans", Nothing, GetFont("DejaVuSans"))
    End Function
End Class
