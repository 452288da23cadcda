''' <summary>Voce di una casella combinata: testo mostrato e indice associato.</summary>
Public Class ClsCboItem
    Public testo As String
    Public indice As Integer

    Public Sub New(testo As String, indice As Integer)
        Me.testo = testo
        Me.indice = indice
    End Sub

    Public Overrides Function ToString() As String
        Return testo
    End Function
End Class

''' <summary>Voce di una casella combinata con le azioni da eseguire quando è scelta (Action(0), Action(1)...).</summary>
Public Class ComboAction
    Private ReadOnly nome As String
    Private ReadOnly azioni As Action()

    Public Sub New(nome As String, azioni As Action())
        Me.nome = nome
        Me.azioni = azioni
    End Sub

    Public ReadOnly Property Action(i As Integer) As Action
        Get
            Return azioni(i)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return nome
    End Function
End Class
