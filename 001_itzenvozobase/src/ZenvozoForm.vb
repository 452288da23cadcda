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

    ''' <summary>Intestazioni delle griglie nel colore del programma, in tutti i controlli annidati.</summary>
    Public Shared Sub ColControlli(ctrls As Control.ControlCollection)
        For Each c As Control In ctrls
            Dim grd As DataGridView = TryCast(c, DataGridView)
            If grd IsNot Nothing Then
                grd.EnableHeadersVisualStyles = False
                grd.ColumnHeadersDefaultCellStyle.BackColor = applCol.ColSfondo
                grd.RowHeadersDefaultCellStyle.BackColor = applCol.ColSfondo
            End If
            ColControlli(c.Controls)
        Next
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
