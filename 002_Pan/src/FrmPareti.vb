''' <summary>
''' Strutture del progetto: elenco e modifica. Ogni nodo sotto "Elenco strutture" corrisponde alla
''' struttura Prog.Pareti con lo stesso indice.
''' </summary>
Public Class FrmPareti
    Inherits Form

    Private Shared ReadOnly Property NodoPareti As TreeNode
        Get
            Return FrmMainPan.TrvProg.Nodes(0).Nodes("ndPareti")
        End Get
    End Property

    ''' <summary>Aggiunge la struttura al progetto e il suo nodo all'albero.</summary>
    Public Sub Aggiungi(par As ClsPareteTermica)
        Prog.Pareti.Add(par)
        NodoPareti.Nodes.Add(New TreeNode(par.Descr))
        FrmMainPan.ScriviNodo(Prog.Pareti.Count - 1)
    End Sub

    ''' <summary>Inserisce una copia della struttura subito dopo di essa.</summary>
    Public Sub Duplica(index As Integer)
        Dim cp As ClsParetePan = Prog.Pareti(index).Clone
        cp.Descr &= " (copia)"
        Prog.Pareti.Insert(index + 1, cp)
        NodoPareti.Nodes.Insert(index + 1, New TreeNode(cp.Descr))
        For i As Integer = index + 1 To Prog.Pareti.Count - 1
            FrmMainPan.ScriviNodo(i)
        Next
    End Sub

    ''' <summary>Toglie la struttura dal progetto e dall'albero, chiudendo le pagine aperte.</summary>
    Public Sub Elimina(index As Integer)
        If MessageBox.Show($"Eliminare la struttura ""{Prog.Pareti(index).Descr}""?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        For Each frm As Form In FrmMainPan.MdiChildren
            frm.Close()
        Next
        Prog.Pareti.RemoveAt(index)
        NodoPareti.Nodes.RemoveAt(index)
        FrmMainPan.TrvProg.SelectedNode = NodoPareti
    End Sub

    ''' <summary>Salva la struttura nell'archivio utente, chiedendo prima di sovrascriverne una omonima.</summary>
    Public Sub Salva(index As Integer)
        Dim C As ZenvozoIO.Salva = ZenvozoIO.Salva.Si
        Prog.Pareti(index).Salva(connUte, C)
        If C > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub
End Class
