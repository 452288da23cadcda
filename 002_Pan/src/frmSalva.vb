' Confirmation dialog: OK sets bFin to True and Cancel sets it to False, then each closes the
' form, so the caller reads bFin afterwards.
Imports System.Windows.Forms.DataVisualization.Charting
Imports it.zenvozo.base
Public Class frmSalva
    ''' <summary>
    ''' Only the two buttons set this; closing another way keeps its earlier value, initially False.
    ''' </summary>
    Public bFin As Boolean

    Private Sub FrmSalva_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        bFin = True
        Me.Close()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        bFin = False
        Me.Close()
    End Sub

    Private Sub FrmSalva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)

    End Sub
End Class
