''' <summary>
''' Progetto: dati comuni a tutti i programmi (clima, condizioni interne, dati dell'edificio e relazione).
''' </summary>
Public Class ClsProg
    Public ApplCol As Color = ZenvozoGraf.colPan
    ''' <summary>Clima esterno del progetto (mensile o orario).</summary>
    Public Clima As ClsClima
    ''' <summary>Condizioni interne del progetto (CondSup con IDpar 0).</summary>
    Public CondInt As ClsCondSup

    ''' <summary>Nuovo clima: orario (ClsClimaOra) se bOra, altrimenti mensile.</summary>
    Public Function CreaClima(bOra As Boolean) As ClsClima
        Return If(bOra, New ClsClimaOra, New ClsClima)
    End Function

    ''' <summary>Passa al clima orario o mensile conservando località e dati del clima corrente.</summary>
    Public Sub ApriClima(bOra As Boolean)
        If Clima IsNot Nothing AndAlso TypeOf Clima Is ClsClimaOra = bOra Then Exit Sub
        Dim c As ClsClima = CreaClima(bOra)
        If Clima IsNot Nothing Then c.CopiaDa(Clima)
        Clima = c
    End Sub

    ''' <summary>Aspetto di una maschera del programma.</summary>
    Public Overridable Sub ColForm(ByRef frm As Form)
        frm.BackColor = Color.White
        ZenvozoForm.ColControlli(frm.Controls)
    End Sub
End Class
