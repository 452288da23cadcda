' Dialog that edits a wall's ground-contact data: `ct` is taken from `parete.CondSup.controTerra`,
' so every edit goes straight into that shared object. Load picks which panels, captions and
' picture to show from `BsupE` and `Orient`, then fills the boxes from the model. Each KeyUp
' handler parses its box, writes the value into the model and calls `ScriviRis` to recompute and
' show the results. Ventilation inputs only refresh `lblHv`, and its TextChanged handler then
' calls `ScriviRis`. OK and Cancel only set DialogResult; they undo nothing.
Imports it.zenvozo.base

Public Class FrmControTerra
    ''' <summary>
    ''' Must be assigned before the form is shown, because Load reads it at once.
    ''' </summary>
    Public parete As ClsParetePan
    Dim ct As ClsTerra

    Private Sub FrmTerreno_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Determino l'elemento del muro da trattare
        ct = parete.CondSup.controTerra

        pnlPav.Visible = False
        pnlMuro.Visible = False
        grpAer.Visible = False

        imgTerra.Image = My.Resources.controterra
        ' For any other `BsupE` value all three panels stay hidden and the default picture is
        ' kept.
        Select Case parete.BsupE
            Case PannelloBase.SuperioreE.solaioContrTerra
                If (parete.Orient = Parete.DimFac.Fuori) Then
                    pnlMuro.Visible = True
                    lblTrasmTerra.Text = "Trasmittanza sistema parete-terreno"
                    Text = "Trasmittanza sistema parete-terreno"
                Else
                    pnlPav.Visible = True
                    lblTrasmTerra.Text = "Trasmittanza sistema solaio-terreno"
                    Text = "Trasmittanza sistema solaio-terreno"
                End If
            Case PannelloBase.SuperioreE.Sotterr
                pnlPav.Visible = True
                grpAer.Visible = True
                lblTrasmTerra.Text = "Trasmittanza sistema solaio-vespaio aerato"
                Text = "Trasmittanza sistema solaio-vespaio aerato"
                imgTerra.Image = My.Resources.vespaio
        End Select
        ' Carica i dati

        With ct
            Dim lambda As Double = .Terra.Lambda
            ' Setting SelectedIndex runs CboTerra_SelectedIndexChanged, which writes TipoTerr back
            ' (index + 1) and rewrites the lambda box. That is why lambda is read first and
            ' written back to the model and the box afterwards.
            cboTerra.SelectedIndex = .TipoTerr - 1
            .Terra.Lambda = lambda
            txtLambdaTerra.Text = lambda.ToString
            ScriviRis()
            txtArea.Text = CType(.Pavimento, ClsPareteTermica).Area.ToString
            txtP.Text = .P.ToString
            txtZ.Text = .Z.ToString
            ' Both Z boxes show `.Z`, but TxtZ_KeyUp writes edits from either box to `Muri(0).Z`.
            txtZpav.Text = .Z.ToString
            txtW.Text = CType(.Muri(0), ClsPareteBase).Spess.ToString
            txtUpav.Text = CType(.Pavimento, ClsPareteTermica).U.ToString("0.000")

            ' Zero means no stored value, so the climate's `VventM` is only shown; the model gets
            ' a value only when the user types in the box.
            If .Vvent <> 0 Then
                txtV.Text = .Vvent.ToString
            Else
                txtV.Text = Prog.Clima.VventM.ToString
            End If
            txtEps.Text = .Eps.ToString
            ' `Fw` is saved before the radio button is checked, because the check handler rewrites
            ' the box from `ct.Fw` after setting `TipoScherm`. The saved value is then shown in
            ' its place.
            Dim Fw As Double = .Fw

            ' The button's TabIndex serves as the shielding code. If no button has a matching
            ' TabIndex, none is checked.
            For Each c As RadioButton In GrpFw.Controls.OfType(Of RadioButton).
        Where(Function(x) x.TabIndex = .TipoScherm)
                c.Checked = True
            Next
            txtFw.Text = Fw.ToString()
        End With
    End Sub

    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Inserire il codice di inizializzazione in una posizione successiva alla chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub


    ''' <summary>
    ''' `CalcLs` runs first so that `B`, `Pavimento.D` and `U` are read after recalculation. `U` is
    ''' taken for the wall's own orientation.
    ''' </summary>
    Private Sub ScriviRis()
        With ct
            .CalcLs()
            lblB.Text = .B.ToString("0.00")
            lblDt.Text = .Pavimento.D.ToString("0.00")
            lblUterra.Text = .U(parete.Orient).ToString("0.000")
        End With
    End Sub

    Private Sub CboTerra_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cboTerra.SelectedIndexChanged
        ' The index is -1 when the selection is cleared; writing `TipoTerr` = 0 there is avoided.
        If cboTerra.SelectedIndex < 0 Then Return
        With ct
            ' The combo index is zero-based and `TipoTerr` starts at 1, so index 2 is stored as 3.
            .TipoTerr = cboTerra.SelectedIndex + 1
            txtLambdaTerra.Text = .Terra.Lambda.ToString
        End With
        ScriviRis()
    End Sub


    Private Sub TxtLambdaTerra_KeyUp(sender As Object, e As EventArgs) Handles txtLambdaTerra.KeyUp
        ct.Terra.Lambda = ZenvozoUtil.Val(txtLambdaTerra.Text)
        ScriviRis()
    End Sub

    Private Sub TxtArea_KeyUp(sender As Object, e As EventArgs) Handles txtArea.KeyUp
        CType(ct.Pavimento, ClsPareteTermica).Area = ZenvozoUtil.Val(txtArea.Text)
        ' The same area goes to both the floor and the suspended floor.
        CType(ct.PavSosp, ClsPareteTermica).Area = ZenvozoUtil.Val(txtArea.Text)
        ScriviRis()
    End Sub

    Private Sub TxtP_KeyUp(sender As Object, e As EventArgs) Handles txtP.KeyUp
        ct.Muri(0).P = ZenvozoUtil.Val(txtP.Text)
        ScriviRis()
    End Sub


    Private Sub TxtZ_KeyUp(sender As Object, e As EventArgs) Handles txtZ.KeyUp,
        txtZpav.KeyUp
        ' Shared by both Z boxes, so the text is read from whichever box raised the event.
        ct.Muri(0).Z = ZenvozoUtil.Val(CType(sender, TextBox).Text)
        ScriviRis()
    End Sub


    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub TxtV_KeyUp(sender As Object, e As EventArgs) Handles txtV.KeyUp
        ct.Vvent = ZenvozoUtil.Val(txtV.Text)
        ' `ScriviRis` runs only if the new text differs from the old, since it is reached through
        ' `lblHv`'s TextChanged.
        lblHv.Text = ct.Hv.ToString
    End Sub

    Private Sub TxtEps_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtEps.KeyUp
        ct.Eps = ZenvozoUtil.Val(txtEps.Text)
        lblHv.Text = ct.Hv.ToString
    End Sub

    Private Sub RbtScherm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtSchermEsp.CheckedChanged, rbtSchermMed.CheckedChanged, rbtSchermPro.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked Then
            ' `Convert.ToByte` throws OverflowException for a TabIndex above 255.
            ct.TipoScherm = Convert.ToByte(rb.TabIndex)
            txtFw.Text = ct.Fw.ToString
        End If
    End Sub

    Private Sub TxtFw_TKeyUp(sender As System.Object, e As System.EventArgs) Handles txtFw.KeyUp
        ct.Fw = ZenvozoUtil.Val(txtFw.Text)
        lblHv.Text = ct.Hv.ToString
    End Sub

    ''' <summary>
    ''' Lets the ventilation handlers refresh the results just by updating `lblHv`.
    ''' </summary>
    Private Sub LblHv_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblHv.TextChanged
        ScriviRis()
    End Sub

    Private Sub TxtUpav_KeyUp(sender As Object, e As EventArgs) Handles txtUpav.KeyUp
        CType(ct.Pavimento, ClsPareteTermica).U = ZenvozoUtil.Val(txtUpav.Text)
        ScriviRis()
    End Sub

    Private Sub TxtW_KeyUp(sender As Object, e As EventArgs) Handles txtW.KeyUp
        CType(ct.Muri(0), ClsPareteBase).Spess = ZenvozoUtil.Val(txtW.Text)
        ScriviRis()
    End Sub

    Private Sub BtnC_Click(sender As Object, e As EventArgs) Handles BtnInfoC.Click
        ' Uses the default `FrmInfo` instance, so the picture and height set here remain on it for
        ' later use.
        FrmInfo.PicInfo.Image = My.Resources.controterra_nota
        FrmInfo.Height = 425
        FrmInfo.ShowDialog()
    End Sub


End Class
