' Lets the user pick which report sections to include, stores their names in Prog.bSelRel, then
' opens a modal report window for the whole project or for one wall. On each showing, the first
' activation decides which boxes in pnlBSelRel are enabled, based on the wall, its BsupE and BsupI
' values and the climate type. It then reapplies the L10 preset. The two group boxes select either
' every enabled box or only those tagged "L10".
Imports it.zenvozo.base

Public Class FrmSelRel
    Public parete As ClsParetePan
    Private bAttivato As Boolean
    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
        FrmMainPan.TrvProg.SelectedNode = Nothing
    End Sub
    Private Sub BtnRel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRel.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Any earlier selection is replaced: only enabled, checked boxes count, in TabIndex order,
        ' and each adds its name with "chk" removed, so chkPress adds "Press".
        Prog.bSelRel = New List(Of String)
        For Each chk As CheckBox In Me.pnlBSelRel.Controls.OfType(Of CheckBox).OrderBy(Function(x) x.TabIndex).Where(Function(x) x.Enabled = True AndAlso x.Checked)
            Prog.bSelRel.Add(chk.Name.Replace("chk", ""))
        Next
        Me.Close()
        Using frmR As New FrmRtfRep(ZenvozoGraf.colPan)
            ' A wall not found in Prog.Pareti gets a report built from the whole project;
            ' otherwise the report covers only that wall.
            If Prog.Pareti.IndexOf(Me.parete) = -1 Then
                frmR.doc = modPan.Prog.CreaDoc
            Else
                frmR.doc = Me.parete.CreaDoc
            End If
            frmR.ShowDialog()
        End Using
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub
    ''' <summary>
    ''' Hiding resets the flag so the next showing runs the setup again.
    ''' </summary>
    Private Sub FrmSelRel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then bAttivato = False
    End Sub
    Private Sub FrmSelRel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Setup runs once per showing, so later activations keep the user's choices.
        If bAttivato Then Exit Sub
        bAttivato = True
        If Prog.Pareti.IndexOf(Me.parete) < 0 Then
            ' Unchecking first makes CheckedChanged fire even if the box was already checked, so
            ' the L10 preset is always reapplied.
            Me.ChkSelL10.Checked = False
            Me.ChkSelL10.Checked = True
        Else
            ' For a single wall, boxes with TabIndex below 6 are disabled and cleared.
            For Each chk As CheckBox In Me.pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) x.TabIndex < 6)
                chk.Enabled = False
                chk.Checked = False
            Next
            ' Pressure and vapour are disabled only when BsupE is 1 and BsupI is 0; vapour also
            ' needs a ClsClimaOra climate.
            If Not (Me.parete.BsupE = 1 And Me.parete.BsupI = 0) Then
                Me.chkPress.Enabled = True
                Me.chkVapOra.Enabled = TypeOf Prog.Clima Is ClsClimaOra
            Else
                Me.chkPress.Enabled = False
                Me.chkPress.Checked = False
                Me.chkVapOra.Enabled = False
                Me.chkVapOra.Checked = False
            End If
            If Me.parete.BsupE = 4 AndAlso TypeOf Prog.Clima Is ClsClimaOra Then
                Me.chkTempest.Enabled = True
            Else
                Me.chkTempest.Enabled = False
                Me.chkTempest.Checked = False
            End If
            ChkSelL10.Checked = False
            ChkSelL10.Checked = True
        End If
    End Sub
    Private Sub ChkSelAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSelAll.CheckedChanged
        ' The value is read first because unchecking ChkSelL10 runs its handler, which clears
        ' ChkSelAll; the last step restores it.
        Dim bChecked As Boolean = Me.ChkSelAll.Checked
        Me.ChkSelL10.Checked = False
        For Each chk As CheckBox In Me.pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) x.Enabled)
            chk.Checked = bChecked
        Next
        Me.ChkSelAll.Checked = bChecked
    End Sub
    Private Sub ChkSelL10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSelL10.CheckedChanged
        Dim bChecked As Boolean = Me.ChkSelL10.Checked
        Me.ChkSelAll.Checked = False
        For Each chk As CheckBox In Me.pnlBSelRel.Controls.OfType(Of CheckBox).Where(Function(x) x.Enabled)
            ' Enabled boxes tagged "L10" follow the preset, other enabled boxes are cleared, and
            ' disabled boxes stay as they are.
            If chk.Tag IsNot Nothing AndAlso chk.Tag.Equals("L10") Then
                chk.Checked = bChecked
            Else
                chk.Checked = False
            End If
        Next
        Me.ChkSelL10.Checked = bChecked
    End Sub
End Class
