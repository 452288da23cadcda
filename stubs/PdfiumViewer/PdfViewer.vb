' Stand-in for PdfiumViewer (native pdfium is not available under Mono): PdfDocument.Load reads the page count with PDFsharp (a stream is kept in a temporary file until Dispose); PdfViewer shows one page at a time, drawn by poppler's pdftoppm (a blank numbered page when pdftoppm is missing).
Imports System.Diagnostics
Imports System.IO

Public Interface IPdfDocument
    Inherits IDisposable
    ReadOnly Property PageCount As Integer
End Interface

Public Class PdfDocument
    Implements IPdfDocument
    Friend ReadOnly Path As String
    Private ReadOnly mOwnFile As Boolean
    Public ReadOnly Property PageCount As Integer Implements IPdfDocument.PageCount
    Private Sub New(path As String, pageCount As Integer, ownFile As Boolean)
        Me.Path = path : Me.PageCount = pageCount : mOwnFile = ownFile
    End Sub
    Public Shared Function Load(path As String) As IPdfDocument
        Return Load(path, False)
    End Function
    ''' <summary>The stream's bytes are kept in a temporary file of this document until Dispose.</summary>
    Public Shared Function Load(stream As Stream) As IPdfDocument
        Dim copy = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "pdfdoc" & Guid.NewGuid.ToString("N") & ".pdf")
        Using f = File.Create(copy)
            stream.CopyTo(f)
        End Using
        Return Load(copy, True)
    End Function
    Private Shared Function Load(path As String, ownFile As Boolean) As IPdfDocument
        Using d = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Return New PdfDocument(path, d.PageCount, ownFile)
        End Using
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
        If mOwnFile Then File.Delete(Path)
    End Sub
End Class

''' <summary>A scrolling panel showing page Page (0-based, kept within the document) of the viewer's document.</summary>
Public Class PdfRenderer
    Inherits Panel
    Private mImage As Image
    Private mPage As Integer
    Friend Document As PdfDocument
    Public Sub New()
        AutoScroll = True
        DoubleBuffered = True
        BackColor = Color.Gray
    End Sub
    Public Property Page As Integer
        Get
            Return mPage
        End Get
        Set(value As Integer)
            mPage = If(Document Is Nothing, 0, Math.Max(0, Math.Min(Document.PageCount - 1, value)))
            mImage?.Dispose()
            mImage = If(Document Is Nothing, Nothing, RenderPage(Document.Path, mPage + 1))
            AutoScrollMinSize = If(mImage Is Nothing, Size.Empty, New Size(mImage.Width + 16, mImage.Height + 16))
            AutoScrollPosition = Point.Empty
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If mImage IsNot Nothing Then e.Graphics.DrawImage(mImage, AutoScrollPosition.X + Math.Max(8, (ClientSize.Width - mImage.Width) \ 2), AutoScrollPosition.Y + 8, mImage.Width, mImage.Height)
    End Sub

    ''' <summary>pdftoppm -png -r 96 -f n -l n -singlefile; a blank A4 page with its number if that fails.</summary>
    Private Shared Function RenderPage(pdf As String, n As Integer) As Image
        Dim prefix = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "pdfpage" & Guid.NewGuid.ToString("N"))
        Try
            Using p = Process.Start(New ProcessStartInfo("pdftoppm", $"-png -r 96 -f {n} -l {n} -singlefile ""{pdf}"" ""{prefix}""") With {.UseShellExecute = False, .CreateNoWindow = True})
                p.WaitForExit()
            End Using
            If File.Exists(prefix & ".png") Then
                Dim img = New Bitmap(New MemoryStream(File.ReadAllBytes(prefix & ".png")))
                File.Delete(prefix & ".png")
                Return img
            End If
        Catch ex As System.ComponentModel.Win32Exception
        End Try
        Dim blank As New Bitmap(794, 1123)
        Using g = Graphics.FromImage(blank), f As New Font(FontFamily.GenericSansSerif, 24)
            g.Clear(Color.White)
            Dim text = $"Pagina {n}"
            Dim sz = g.MeasureString(text, f)
            g.DrawString(text, f, Brushes.Gray, (blank.Width - sz.Width) / 2, (blank.Height - sz.Height) / 2)
        End Using
        Return blank
    End Function
End Class

Public Class PdfViewer
    Inherits UserControl
    Public ReadOnly Property Renderer As New PdfRenderer With {.Dock = DockStyle.Fill}
    Public Sub New()
        Controls.Add(Renderer)
    End Sub
    ''' <summary>Setting a document shows its first page.</summary>
    Public Property Document As IPdfDocument
        Get
            Return Renderer.Document
        End Get
        Set(value As IPdfDocument)
            Renderer.Document = value
            Renderer.Page = 0
        End Set
    End Property
End Class
