''' <summary>
''' Aspetto comune delle maschere. Classe con membri Shared e non modulo: DisegnaChkSelInGrd sta
''' anche nel modulo ZenvozoGraf, e due moduli con lo stesso nome renderebbero ambigue le chiamate.
''' </summary>
Public NotInheritable Class ZenvozoForm
    Private Sub New()
    End Sub

    ''' <summary>Colori e icona della maschera, poi dei suoi controlli.</summary>
    Public Shared Sub ColForm(frm As Form, ico As Icon, col As ClsColori)
        frm.Icon = ico
        frm.BackColor = Color.White
        ColControlli(frm.Controls)
    End Sub

    ''' <summary>
    ''' Intestazioni delle griglie nel colore del programma, in tutti i controlli annidati; sotto Mono
    ''' le griglie segnalano subito la spunta e la scelta nella lista (ModificaSubito).
    ''' </summary>
    Public Shared Sub ColControlli(ctrls As Control.ControlCollection)
        For Each c As Control In ctrls
            Dim grd As DataGridView = TryCast(c, DataGridView)
            If grd IsNot Nothing Then
                grd.EnableHeadersVisualStyles = False
                grd.ColumnHeadersDefaultCellStyle.BackColor = applCol.ColSfondo
                grd.RowHeadersDefaultCellStyle.BackColor = applCol.ColSfondo
                ModificaSubito(grd)
            End If
            ColControlli(c.Controls)
        Next
    End Sub

    ''' <summary>Indicatore interno della cella sporca della griglia di Mono; in .NET non c'è.</summary>
    Private Shared ReadOnly cellaSporca As Reflection.FieldInfo = GetType(DataGridView).GetField("isCurrentCellDirty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    ''' <summary>
    ''' Mono non segna mai sporca la cella corrente e non solleva CurrentCellDirtyStateChanged: una
    ''' spunta (CellContentClick) o una scelta nella lista della cella la lasciano in modifica fino al
    ''' cambio di cella. Qui quei due gesti la segnano sporca e sollevano l'evento come in .NET, così i
    ''' gestori CurrentCellDirtyStateChanged la confermano subito; confermata, torna non sporca.
    ''' </summary>
    Private Shared Sub ModificaSubito(grd As DataGridView)
        If cellaSporca Is Nothing Then Exit Sub
        Dim sporca As EventHandler = Sub()
                                         If Not grd.IsCurrentCellInEditMode Then Exit Sub
                                         cellaSporca.SetValue(grd, True)
                                         GetType(DataGridView).GetMethod("OnCurrentCellDirtyStateChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grd, {EventArgs.Empty})
                                         cellaSporca.SetValue(grd, False)
                                     End Sub
        AddHandler grd.CellContentClick, Sub(s, e) If TypeOf grd.CurrentCell Is DataGridViewCheckBoxCell Then sporca(s, e)
        AddHandler grd.EditingControlShowing, Sub(s, e)
                                                  Dim cbo = TryCast(e.Control, ComboBox)
                                                  If cbo Is Nothing Then Exit Sub
                                                  RemoveHandler cbo.SelectionChangeCommitted, sporca
                                                  AddHandler cbo.SelectionChangeCommitted, sporca
                                              End Sub
    End Sub

    ''' <summary>Pagina figlia della finestra principale: senza bordi, ancorata in alto a sinistra.</summary>
    Public Shared Sub InitFormFiglio(frm As Form)
        frm.FormBorderStyle = FormBorderStyle.None
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(0, 0)
    End Sub

    Public Shared Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, colIndex As Integer)
        ZenvozoGraf.DisegnaChkSelInGrd(chk, grd, colIndex)
    End Sub

    ''' <summary>Una riga per mese, con il nome del mese nell'intestazione.</summary>
    Public Shared Sub MesiGrd(grd As DataGridView, n As Integer)
        grd.Rows.Clear()
        grd.Rows.Add(12)
        For m As Integer = 1 To 12
            grd.Rows(m - 1).HeaderCell.Value = Mese(m)
        Next
        grd.RowHeadersWidth = 110
    End Sub

    ''' <summary>
    ''' Riporta il valore di una cella a un numero fra min e max (max = -1: nessun limite superiore),
    ''' arrotondato a n decimali; un testo che non è un numero diventa min.
    ''' </summary>
    Public Shared Sub ValCella(ByRef v As Object, min As Double, max As Double, n As Integer)
        Dim x As Double = If(v Is Nothing OrElse IsDBNull(v), min, ZenvozoUtil.Val(v.ToString))
        If x < min Then x = min
        If max <> -1 AndAlso x > max Then x = max
        If n > 0 Then x = Math.Round(x, n)
        v = x
    End Sub
End Class

''' <summary>Colori del programma.</summary>
Public Class ClsColori
    Public ColSfondo As Color = Color.FromArgb(215, 230, 245)
End Class
