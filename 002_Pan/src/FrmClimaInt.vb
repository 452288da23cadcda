' Lets the user edit the shared object Prog.CondInt and shows the results it computes. Every edit
' handler writes its control's value into Prog.CondInt and then calls ScriviRis, which has
' Prog.CondInt fill grdFattTemp and then refreshes the result labels. Carica loads the controls
' from Prog.CondInt each time the form is activated. When the form is deactivated, Prog.CondInt is
' copied into every wall in Prog.Pareti whose CondSup has bDefault = 1, while some of that wall's
' own settings are kept.
Imports it.zenvozo.base

Public Class FrmClimaInt

    ''' <summary>
    ''' Starts True so that the guarded handlers ignore control events until the first Activated.
    ''' After that it stays False, so the handlers also run while Carica sets the controls.
    ''' </summary>
    Private bLoading As Boolean = True


    Private Sub ScriviRis()

        ' The Boolean that Prog.CondInt.ScriviRis returns decides whether PnlFrsi is shown.
        PnlFrsi.Visible = Prog.CondInt.ScriviRis(grdFattTemp)

        lblMese100.Text = ZenvozoUtil.Mese(Prog.CondInt.IndMese100)
        lblMese80.Text = ZenvozoUtil.Mese(Prog.CondInt.IndMese80)

        ' A negative value or a month index of 0 shows "---". For example, ResMin100 = 0.4567 with
        ' IndMese100 = 3 shows "0.457", but the same value with IndMese100 = 0 shows "---".
        If Prog.CondInt.ResMin100 < 0 Or Prog.CondInt.IndMese100 = 0 Then
            lblRmin100.Text = "---"
        Else
            lblRmin100.Text = Prog.CondInt.ResMin100.ToString("0.000")
        End If
        If Prog.CondInt.ResMin80 < 0 Or Prog.CondInt.IndMese80 = 0 Then
            lblRmin80.Text = "---"
        Else
            lblRmin80.Text = Prog.CondInt.ResMin80.ToString("0.000")
        End If

    End Sub

    Private Sub FrmClimaInt_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        bLoading = False
        Carica()

    End Sub

    ''' <summary>
    ''' The text boxes are filled before the radio buttons are set. This order matters because
    ''' checking _optDati_1 fires its handler, which reads txtTempInt back into Tint.
    ''' </summary>
    Public Sub Carica()

        Dim ic As ClsCondSup = Prog.CondInt

        txtTempInt.Text = ic.Tint.ToString
        txtUmid.Text = ic.PhiI.ToString
        txtProdVap.Text = ic.G.ToString
        txtVolume.Text = ic.Vol.ToString

        txtRicAria.Text = ic.RicAria.ToString
        txtRicAria0.Text = ic.RicAria0.ToString
        txtRicAria1.Text = ic.RicAria1.ToString

        If ic.Nconst = 1 Then
            rbtNcost.Checked = True
        Else
            rbtNtemp.Checked = True
        End If

        ' Every radio button is unchecked first, so the one that matches TipoCalcSup goes from
        ' unchecked to checked and always raises CheckedChanged. That re-shows its frame and hides
        ' the others, even if it was already checked. First throws if no Tag equals TipoCalcSup.
        fraDatiNoti.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
        fraDatiNoti.Controls.OfType(Of RadioButton).First(Function(rbt As RadioButton) CByte(rbt.Tag) = ic.TipoCalcSup).Checked = True

        ScriviRis()

    End Sub

    Private Sub CmdStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStandard.Click
        ' Checking these two buttons fires OptDati0_CheckedChanged and OptConcCIInt_CheckedChanged
        ' in turn, so TipoCalcSup becomes 0 and IndClass takes the Tag of _optConcVapInt_2.
        _optDati_0.Checked = True : _optConcVapInt_2.Checked = True
    End Sub

    Private Sub OptDati0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optDati_0.CheckedChanged

        If bLoading Then Exit Sub

        With DirectCast(sender, RadioButton)
            If Not .Checked Then
                fraConcVap.Visible = False
                Exit Sub
            End If

            fraConcVap.Visible = True
            Prog.CondInt.TipoCalcSup = 0

            ' Selects the button whose Tag matches the stored IndClass, which fires
            ' OptConcCIInt_CheckedChanged. First throws if no Tag matches.
            fraConcVap.Controls.OfType(Of RadioButton).First(Function(rbt As RadioButton) CByte(rbt.Tag) = Prog.CondInt.IndClass).Checked = True

            ScriviRis()
        End With

    End Sub

    Private Sub OptDati1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optDati_1.CheckedChanged
        With DirectCast(sender, RadioButton)
            If Not .Checked Then
                fraCostanti.Visible = False
                Exit Sub
            End If

            fraCostanti.Visible = True
            ' Reads the text box back into Tint so the value is current before the results are
            ' recalculated.
            Prog.CondInt.Tint = ZenvozoUtil.Val(txtTempInt.Text)
            Prog.CondInt.TipoCalcSup = 1
            ScriviRis()
        End With

    End Sub

    Private Sub OptDati2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optDati_2.CheckedChanged

        With DirectCast(sender, RadioButton)
            If Not .Checked Then
                fraProdVap.Visible = False
                Exit Sub
            End If
            fraProdVap.Visible = True
            Prog.CondInt.TipoCalcSup = 2
            ScriviRis()
        End With

    End Sub

    ''' <summary>
    ''' One handler serves all five buttons. Each button's Tag holds the IndClass value it stands
    ''' for, and the unchecked half of each switch is ignored.
    ''' </summary>
    Private Sub OptConcCIInt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optConcVapInt_4.CheckedChanged, _optConcVapInt_3.CheckedChanged, _optConcVapInt_2.CheckedChanged, _optConcVapInt_1.CheckedChanged, _optConcVapInt_0.CheckedChanged

        If bLoading Then Exit Sub

        With DirectCast(sender, RadioButton)
            If Not .Checked Then Exit Sub

            Prog.CondInt.IndClass = CByte(.Tag)
            ScriviRis()
        End With

    End Sub

    Private Sub BtnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInfo.Click

        MsgBox("I valori di a e b proposti di default sono quelli previsti dalla UNI 10350.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "?")

    End Sub

    Private Sub TxtVolume_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolume.KeyUp

        If bLoading Then Exit Sub

        ' The text is parsed on every key release, so the results follow each keystroke, including
        ' partial input.
        Prog.CondInt.Vol = ZenvozoUtil.Val(txtVolume.Text)
        ScriviRis()

    End Sub
    Private Sub TxtUmid_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUmid.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.PhiI = ZenvozoUtil.Val(txtUmid.Text)

        ScriviRis()

    End Sub

    Private Sub TxtTempInt_KeyUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempInt.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.Tint = ZenvozoUtil.Val(txtTempInt.Text)

        ScriviRis()

    End Sub
    Private Sub TxtProdCI_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProdVap.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.G = ZenvozoUtil.Val(txtProdVap.Text)
        ScriviRis()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Inizializza is called before the colours and the grid setup are applied.
        Inizializza(Me)

        lblMese100.BackColor = Color.LightYellow
        lblMese80.BackColor = Color.Yellow

        PnlFrsi.BackColor = Color.Red
        LblFrsi1.BackColor = Color.White
        LblFrsi1.ForeColor = Color.Red

        ZenvozoForm.MesiGrd(grdFattTemp, 0)

    End Sub

    Private Sub FrmClimaInt_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' Holds a clone of each matching wall taken before it is changed. list.Last is always the
        ' snapshot of the wall p currently being processed.
        Dim list As New List(Of ClsParetePan)

        For Each p As ClsParetePan In (From x As ClsParetePan In Prog.Pareti Where x.CondSup.bDefault = 1)

            list.Add(p.Clone)

            ' The wall gets its own clone of Prog.CondInt. The values below are then copied back
            ' from the snapshot.
            p.CondSup = Prog.CondInt.Clone
            p.Orient = list.Last.Orient
            p.BsupE = list.Last.BsupE
            p.BsupI = list.Last.BsupI

            ' TipoAmbNrisc and Btr are kept from the wall only when its TipoAmbNrisc is 0 or more.
            ' Otherwise the values from Prog.CondInt stay.
            If list.Last.CondSup.TipoAmbNrisc >= 0 Then
                p.CondSup.TipoAmbNrisc = list.Last.CondSup.TipoAmbNrisc
                p.CondSup.Btr = list.Last.CondSup.Btr
            End If

            ' controTerra is kept from the wall only when BsupE is 2 or 3.
            If list.Last.BsupE = 2 Or list.Last.BsupE = 3 Then
                p.CondSup.controTerra = list.Last.CondSup.controTerra
            End If
        Next
    End Sub

    Private Sub RbtN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNcost.CheckedChanged, rbtNtemp.CheckedChanged

        If bLoading Then Exit Sub

        With DirectCast(sender, RadioButton)
            If Not .Checked Then Exit Sub

            ' Hides all three controls first and then shows only those that belong to the chosen
            ' Nconst. BtnInfo appears only when Nconst is not 1.
            pnlNcost.Visible = False : pnlNtemp.Visible = False : BtnInfo.Visible = False
            Prog.CondInt.Nconst = CByte(.Tag)
            If Prog.CondInt.Nconst = 1 Then
                pnlNcost.Visible = True
            Else
                pnlNtemp.Visible = True
                BtnInfo.Visible = True
            End If
        End With
        ScriviRis()

    End Sub

    Private Sub TxtRicAria_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.RicAria = ZenvozoUtil.Val(txtRicAria.Text)
        ScriviRis()

    End Sub

    Private Sub TxtRicAria0_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria0.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.RicAria0 = ZenvozoUtil.Val(txtRicAria0.Text)
        ScriviRis()

    End Sub

    Private Sub TxtRicAria1_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria1.KeyUp

        If bLoading Then Exit Sub

        Prog.CondInt.RicAria1 = ZenvozoUtil.Val(txtRicAria1.Text)
        ScriviRis()

    End Sub

    Private Sub BtnRad_Click(sender As Object, e As EventArgs) Handles BtnRad.Click

        ' Shows the default instance of FrmClimaIntOra.
        FrmClimaIntOra.Show()

    End Sub
End Class
