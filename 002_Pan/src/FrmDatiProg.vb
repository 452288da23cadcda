''' <summary>Dati di progetto: descrizione e dati del committente e del progettista riportati in relazione.</summary>
Public Class FrmDatiProg
    Inherits Form

    Sub New()
        Inizializza(Me)
        Text = "Dati di progetto"
        ' Two columns with no explicit cell positions, so each Campo call fills one row: the label
        ' goes in the first column and its text box in the second, in the order the fields are
        ' listed here.
        Dim tbl As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 2, .Padding = New Padding(10)}
        Campo(tbl, "Descrizione del progetto", Prog.Descr, Sub(v) Prog.Descr = v)
        With Prog.Anagr
            Campo(tbl, "Committente", .committente, Sub(v) .committente = v)
            Campo(tbl, "Indirizzo", .indirizzo, Sub(v) .indirizzo = v)
            Campo(tbl, "Telefono", .telefono, Sub(v) .telefono = v)
            Campo(tbl, "E-mail", .email, Sub(v) .email = v)
            Campo(tbl, "Progettista", .esecutore, Sub(v) .esecutore = v)
            Campo(tbl, "Note", .commento, Sub(v) .commento = v, True)
        End With
        Controls.Add(tbl)
    End Sub

    Private Shared Sub Campo(tbl As TableLayoutPanel, etichetta As String, valore As String, scrivi As Action(Of String), Optional multiriga As Boolean = False)
        Dim txt As New TextBox With {.Text = valore, .Width = 500, .Multiline = multiriga, .Height = If(multiriga, 90, 22)}
        ' Each keystroke writes the text straight into the project through the setter passed in,
        ' so the form holds no copy of the data and needs no confirm step.
        AddHandler txt.TextChanged, Sub() scrivi(txt.Text)
        tbl.Controls.Add(New Label With {.Text = etichetta, .AutoSize = True, .Anchor = AnchorStyles.Left})
        tbl.Controls.Add(txt)
    End Sub
End Class
