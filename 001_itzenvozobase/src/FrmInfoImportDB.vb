''' <summary>
''' Builds an import-instructions dialog: the constructor writes formatted text into a rich text
''' box, LinkLabel1 opens a web page, and OK closes the form.
''' </summary>
Public Class FrmInfoImportDB

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        RtxtImport.Clear()
        ' Text is appended at the caret after Clear, so it builds up in call order; ChangeStyle
        ' inserts a styled run.
        ChangeStyle(RtxtImport, "Istruzioni", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf &
            "È possibile importare banche dati di Aziende ZENVOZO disponibili a "
        ' This text is only underlined; opening the page is handled by LinkLabel1_LinkClicked.
        ChangeStyle(RtxtImport, "questo link", 9, FontStyle.Underline)
        RtxtImport.SelectedText =
            ": (formato .mdb)."

        ChangeStyle(RtxtImport, vbCrLf & vbCrLf & "Banche dati Aziende ZENVOZO", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf &
            vbTab & "1. Cliccare ""Seleziona database"" e individuare il file "
        ChangeStyle(RtxtImport, "in formato .mdb", 9, FontStyle.Bold)
        RtxtImport.SelectedText =
            " salvato sul computer;"
        RtxtImport.SelectedText = vbCrLf &
            vbTab & "2. Utilizzare il menù a tendina e selezionare i dati da importare;"
        RtxtImport.SelectedText = vbCrLf &
            vbTab & "3. Cliccare ""Importa""."

        ChangeStyle(RtxtImport, vbCrLf & vbCrLf & "Attenzione!", 9, FontStyle.Bold)
        RtxtImport.SelectedText =
            " Importando l'aggiornamento di una banca dati aziendale, i dati già presenti verranno cancellati e sostituiti con quelli nuovi."


    End Sub

    ''' <summary>
    ''' The selection font applies only to st; resetting to 9 pt regular keeps later SelectedText
    ''' inserts from inheriting bold or underline.
    ''' </summary>
    Private Sub ChangeStyle(ByRef Rtxt As RichTextBox, st As String, size As Single, fnt As FontStyle)

        Rtxt.SelectionFont = New Font("Microsoft Sans Serif", size, fnt)
        Rtxt.SelectedText = st
        Rtxt.SelectionFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.banchedati.example/banca-dati-software/")
    End Sub
End Class
