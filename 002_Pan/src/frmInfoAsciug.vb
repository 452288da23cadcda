''' <summary>Informazioni sul tempo di asciugatura (UNI EN ISO 13788).</summary>
Public Class frmInfoAsciug
    Inherits Form

    Sub New()
        Text = "Tempo di asciugatura"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(460, 200)
        ' A single label fills the client area with the fixed explanation. The form has no
        ' buttons, so it is closed from its title bar. Text longer than the 460×200 area is cut
        ' off, because a docked Label does not scroll.
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(12),
            .Text = "Il tempo di asciugatura è stimato con il metodo di Glaser (UNI EN ISO 13788): lo strato " &
                    "scelto si considera bagnato con 1 kg/m² d'acqua e, dal primo mese in cui il flusso di vapore " &
                    "porta la condensa verso l'esterno o l'interno, si sottrae mese per mese la quantità che evapora." & vbCrLf & vbCrLf &
                    "La struttura è verificata se l'acqua evapora completamente entro un anno."})
        Prog.ColForm(Me)
    End Sub
End Class
