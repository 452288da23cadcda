' Computes a surface resistance for a dialog from a temperature, an emissivity and, in the
' external case, Vv. The caller sets bInt and orient before showing it. Each edit of a box
' recomputes hr, hc and Rs, which the caller reads back after the dialog reports OK or Cancel.
Imports it.zenvozo.base

Public Class FrmRs
    ''' <summary>
    ''' 1 selects the internal case, where hc comes from orient and the Vv panel is hidden; 0
    ''' selects the external case, where hc comes from Vv.
    ''' </summary>
    Public bInt As Byte
    ''' <summary>
    ''' Used only when internal: -1 gives hc 0.7, 0 gives 5.0, any other value 2.5.
    ''' </summary>
    Public orient As Integer = 1
    Public hr, hc, Rs As Double
    Private Tm As Double
    Private eps As Double = 0.9
    Private Vv As Double = 4
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub
    Private Sub FrmRs_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bInt = 1 Then
            Tm = 20
        Else
            Tm = 10
        End If
        Carica()
    End Sub
    Private Sub Carica()
        TxtTm.Text = Tm.ToString
        TxtEps.Text = eps.ToString
        'INTERNA
        If bInt = 1 Then
            PnlVv.Visible = False
            'ESTERNA
        Else
            PnlVv.Visible = True
            TxtVv.Text = Vv.ToString
        End If
        CalcRs()
        Aggiorna()
    End Sub
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TxtTm_TextChanged(sender As Object, e As EventArgs) Handles TxtTm.TextChanged
        Tm = ZenvozoUtil.Val(TxtTm.Text)
        CalcRs()
        Aggiorna()
    End Sub
    Private Sub TxtEps_TextChanged(sender As Object, e As EventArgs) Handles TxtEps.TextChanged
        eps = ZenvozoUtil.Val(TxtEps.Text)
        CalcRs()
        Aggiorna()
    End Sub
    Private Sub TxtVv_TextChanged(sender As Object, e As EventArgs) Handles TxtVv.TextChanged
        Vv = ZenvozoUtil.Val(TxtVv.Text)
        CalcRs()
        Aggiorna()
    End Sub
    Private Sub Aggiorna()
        LblHr.Text = hr.ToString("0.00")
        LblHc.Text = hc.ToString("0.00")
        LblRs.Text = Rs.ToString("0.00")
    End Sub
    Private Sub CalcRs()
        'Radiativa
        hr = eps * 4.0 * 5.67E-08 * (Tm - (-273.15)) ^ 3
        'Convettiva
        If bInt = 0 Then
            hc = 4.0 + 4.0 * Vv
        Else
            Select Case orient
                Case -1 : hc = 0.7
                Case 0 : hc = 5.0
                Case Else : hc = 2.5
            End Select
        End If
        'Resistenza Superficiale
        Rs = 1 / (hr + hc)
    End Sub
End Class
