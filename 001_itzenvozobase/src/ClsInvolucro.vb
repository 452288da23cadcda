''' <summary>Elemento dell'involucro (parete, ponte termico): radice comune con descrizione e copia.</summary>
Public MustInherit Class ClsInvolucro
    Public Property Descr As String = ""

    ''' <summary>Nuovo oggetto dello stesso tipo effettivo con la stessa descrizione; le classi derivate aggiungono il loro stato.</summary>
    Protected Overridable Function CreaCopia() As ClsInvolucro
        Dim cp As ClsInvolucro = Activator.CreateInstance(Me.GetType)
        cp.Descr = Descr
        Return cp
    End Function

    Public Function Clone() As ClsInvolucro
        Return CreaCopia()
    End Function

    ''' <summary>Legge l'elemento dalla riga corrente di un lettore.</summary>
    Public Overridable Sub Apri(DR As IDataReader)
        If HaColonna(DR, "descr") Then Descr = DR("descr").ToString
    End Sub

    Protected Shared Function HaColonna(DR As IDataReader, nome As String) As Boolean
        For i As Integer = 0 To DR.FieldCount - 1
            If String.Equals(DR.GetName(i), nome, StringComparison.OrdinalIgnoreCase) Then Return Not IsDBNull(DR(i))
        Next
        Return False
    End Function
End Class
