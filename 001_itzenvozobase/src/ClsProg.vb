''' <summary>
''' Progetto: dati comuni a tutti i programmi (clima, condizioni interne, dati dell'edificio e relazione).
''' </summary>
Public Class ClsProg
    Public ApplCol As Color = ZenvozoGraf.colPan

    ''' <summary>Aspetto di una maschera del programma.</summary>
    Public Overridable Sub ColForm(ByRef frm As Form)
        frm.BackColor = Color.White
        ZenvozoForm.ColControlli(frm.Controls)
    End Sub
End Class
