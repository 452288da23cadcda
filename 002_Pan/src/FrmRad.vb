' Lets the user edit the radiation inputs on the shared vapOra object and redraws picRad through
' vapOra.DisegnaRad after every change. Each handler writes one value into vapOra (Beta, Gamma,
' Alpha or bRad) and then redraws with the stored month and day indices. The caller must assign
' vapOra before any of these events fire, because every handler uses it. Month index 0 stands for
' the whole year and hides the day list.
Imports System.Windows.Forms.DataVisualization.Charting
Imports it.zenvozo.base

Public Class FrmRad
    'Dichiarazione variabiili
    Private indMese, indGiorno As Integer
    Public vapOra As ClsGlaserOra

    Public Sub New()
        InitializeComponent()
        ' Applies the shared form styling first; the two panels then get their own fixed colours.
        ZenvozoForm.ColForm(Me, My.Resources.pan, applCol)
        pnlTemp.BackColor = Color.Red
        pnlRad.BackColor = Color.Orange
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBeta.KeyPress, txtGamma.KeyPress, txtAlpha.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtBeta_TextChanged(sender As Object, e As EventArgs) Handles txtBeta.TextChanged
        ' Val reads only the leading numeric part of the text and returns 0 for empty text, so
        ' clearing the box sets Beta to 0 and redraws.
        vapOra.condEst.Beta = Val(ZenvozoUtil.VirgPunto(txtBeta.Text))
        picRad.Image = vapOra.DisegnaRad(indMese, indGiorno, picRad.Width, picRad.Height)
    End Sub

    Private Sub TxtGamma_TextChanged(sender As Object, e As EventArgs) Handles txtGamma.TextChanged
        vapOra.condEst.Gamma = Val(ZenvozoUtil.VirgPunto(txtGamma.Text))
        picRad.Image = vapOra.DisegnaRad(indMese, indGiorno, picRad.Width, picRad.Height)
    End Sub

    Private Sub TxtAlpha_TextChanged(sender As Object, e As EventArgs) Handles txtAlpha.TextChanged
        vapOra.Parete.SupEst.Alpha = Val(ZenvozoUtil.VirgPunto(txtAlpha.Text))
        picRad.Image = vapOra.DisegnaRad(indMese, indGiorno, picRad.Width, picRad.Height)
    End Sub

    Private Sub ChkRad_CheckedChanged(sender As Object, e As EventArgs) Handles chkRad.CheckedChanged
        ' Convert.ToByte on a Boolean gives 1 when checked and 0 when unchecked.
        vapOra.condEst.bRad = Convert.ToByte(chkRad.Checked)
        picRad.Image = vapOra.DisegnaRad(indMese, indGiorno, picRad.Width, picRad.Height)
    End Sub

    Private Sub CboMesi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMesi.SelectedIndexChanged
        Dim i As Integer
        indMese = cboMesi.SelectedIndex
        With cboGiorni
            If indMese = 0 Then  'Tutto l'anno
                .Visible = False
            Else
                .Visible = True
                ' After Clear the selected index is -1, so setting it to 0 below always raises
                ' CboGiorni_SelectedIndexChanged, which stores day 0 and redraws.
                .Items.Clear()
                .Items.Add("Tutto il mese")
                ' Index 0 holds the whole-month entry, so each item's index equals its day number;
                ' a 30-day month gives 31 items, and index 15 is day 15.
                For i = 1 To ZenvozoUtil.GiorniMese(indMese)
                    .Items.Add(i.ToString)
                Next
                .SelectedIndex = 0
            End If
        End With
        ' Passes 0 rather than indGiorno, so the month-level (or year-level) view is drawn
        ' whatever day is stored.
        picRad.Image = vapOra.DisegnaRad(indMese, 0, picRad.Width, picRad.Height)
    End Sub

    Private Sub CboGiorni_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGiorni.SelectedIndexChanged
        indGiorno = cboGiorni.SelectedIndex
        picRad.Image = vapOra.DisegnaRad(indMese, indGiorno, picRad.Width, picRad.Height)
    End Sub

    Private Sub BtnRad_Click(sender As Object, e As EventArgs) Handles btnRad.Click
        Me.Close()
    End Sub
End Class
