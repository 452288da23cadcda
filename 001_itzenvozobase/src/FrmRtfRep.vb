' Previews a MigraDoc document as a PDF inside a form and lets the user export it as RTF or PDF.
' The caller sets doc before the form loads. OnLoad renders a clone of it to a temporary PDF,
' loads that into the PdfiumViewer control and starts a timer that keeps the page box in step with
' the viewer. The navigation buttons and the page box move the viewer's zero-based page, while the
' box shows one-based numbers. On close, the CallChiudi callback runs and the loaded PDF is
' disposed.
Imports MigraDoc.Rendering
Imports MigraDoc.DocumentObjectModel
Imports System.IO
Imports MigraDoc.DocumentObjectModel.IO
Imports MigraDoc.RtfRendering
Imports PdfiumViewer

Public Class FrmRtfRep
    ''' <summary>
    ''' Run once when the form closes; it may be left Nothing.
    ''' </summary>
    Public CallChiudi As Action
    ''' <summary>
    ''' Must be set before the form is shown, because OnLoad reads it; if it is Nothing, nothing is
    ''' rendered and the timer never starts.
    ''' </summary>
    Public doc As Document
    Dim view As PdfViewer
    Dim renderer As DocumentRenderer
    Sub New(ByVal col As System.Drawing.Color)
        InitializeComponent()
        ZenvozoIO.Prog.ColForm(Me)
        view = New PdfViewer() With {.Dock = DockStyle.Fill}
        PnlView.Controls.Add(view)
        txtPag.BackColor = col
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        If Not doc Is Nothing Then
            ' Rendering a clone leaves doc untouched for the later RTF and PDF exports.
            Dim rendererA4 As PdfDocumentRenderer = New PdfDocumentRenderer() With {.Document = doc.Clone}
            rendererA4.RenderDocument()
            Dim tmpFile As String = Path.GetTempFileName
            ' A temporary path ending in .tmp becomes the same path ending in .pdf.
            Dim out As String = tmpFile.Replace(".tmp", ".pdf")
            rendererA4.PdfDocument.Save(out)
            ' The bytes are copied into memory first, so the PDF file can be deleted right after
            ' loading.
            view.Document = PdfDocument.Load(New MemoryStream(File.ReadAllBytes(out)))
            File.Delete(out)
            File.Delete(tmpFile)
            txtPag.Text = "1"
            lblPagTot.Text = $"/{view.Document.PageCount}"
            RemovePrint()
            ' Every 300 ms, unless it has focus, the page box is refreshed from the viewer, so it follows pages reached
            ' by scrolling in the viewer.
            Timer1.Interval = 300
            Timer1.Start()
        End If
    End Sub

    Private Sub RemovePrint()
        Dim toolstrip As ToolStrip = view.Controls.OfType(Of ToolStrip)().FirstOrDefault()

        If toolstrip IsNot Nothing Then
            ' Takes the first button whose tooltip contains "print" in any letter case; if there
            ' is no toolstrip or no such button, nothing changes.
            Dim toolStripButton As ToolStripButton = toolstrip.Items.OfType(Of ToolStripButton)().FirstOrDefault(Function(b) b.ToolTipText.ToLower().Contains("print"))

            If toolStripButton IsNot Nothing Then
                toolstrip.Items.Remove(toolStripButton)
            End If
        End If
    End Sub

    Private Sub BtnRTF_Click(sender As Object, e As EventArgs) Handles btnRTF.Click
        Dim saveDialog As SaveFileDialog = New SaveFileDialog() With {.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments, .Filter = "File RTF (*.rtf)|*.rtf"}
        saveDialog.ShowDialog(Me)
        Dim path As String = saveDialog.FileName
        ' A cancelled dialog leaves FileName empty, so nothing is written.
        If Not String.IsNullOrEmpty(path) Then
            Dim renderer As New RtfDocumentRenderer()
            ' Renders doc itself rather than a clone, then opens the saved file with the program
            ' associated with its extension.
            renderer.Render(doc, path, "")
            Process.Start(path)
        End If
    End Sub

    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        Dim saveDialog As SaveFileDialog = New SaveFileDialog() With {.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments, .Filter = "File PDF (*.pdf)|*.pdf"}
        saveDialog.ShowDialog(Me)
        Dim path As String = saveDialog.FileName
        If Not String.IsNullOrEmpty(path) Then
            'We need to clone the document, save the clone to a ddl-string
            'from the string read the document and send it to the PDF-renderer
            'This seems to fix all issues with inherited styles, which are otherwise bound
            'to the original document
            Dim memory As MemoryStream = New MemoryStream()
            Dim ddlWriter As DdlWriter = New DdlWriter(memory)
            ddlWriter.WriteDocument(doc)
            memory.Position = 0
            Dim reader As DdlReader = New DdlReader(memory)

            Dim rendererA4 As PdfDocumentRenderer = New PdfDocumentRenderer() With {.Document = reader.ReadDocument()}
            rendererA4.RenderDocument()
            rendererA4.PdfDocument.Save(path)
            Process.Start(path)
        End If
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        ' Renderer.Page is zero-based, so the box shows the page plus one.
        view.Renderer.Page = 0
        txtPag.Text = $"{view.Renderer.Page + 1}"
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        view.Renderer.Page -= 1
        txtPag.Text = $"{view.Renderer.Page + 1}"
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        view.Renderer.Page += 1
        txtPag.Text = $"{view.Renderer.Page + 1}"
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        view.Renderer.Page = view.Document.PageCount - 1
        txtPag.Text = $"{view.Renderer.Page + 1}"
    End Sub

    Private Sub TxtPag_Validated(sender As Object, e As EventArgs) Handles txtPag.Validated
        ' Text that is not numeric means page 1. With 5 pages, typing 9 is clamped to 5 and the
        ' viewer goes to index 4.
        Dim tmp As Integer = If(IsNumeric(txtPag.Text), CInt(txtPag.Text), 1)
        If tmp > view.Document.PageCount Then
            tmp = view.Document.PageCount
            txtPag.Text = $"{view.Document.PageCount}"
        End If
        view.Renderer.Page = tmp - 1
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Skipped while the box has focus, so a number the user is still typing is not overwritten
        ' before Validated runs.
        If Not view Is Nothing AndAlso Not view.Document Is Nothing AndAlso Not txtPag.Focused Then
            txtPag.Text = $"{view.Renderer.Page + 1}"
        End If
    End Sub


    Private Sub FrmRtfRep_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CallChiudi?.Invoke()
        ' Releases the loaded PDF before the form itself is disposed.
        view.Document?.Dispose()
        Dispose()
    End Sub

    Private Sub FrmRtfRep_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
