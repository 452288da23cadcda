' Edits the current project's climate, held in Prog.Clima, in two modes chosen by radio buttons: a
' norm mode, where a province and comune are picked from the ConnCli database, and a user mode,
' where a locality is picked from the ConnCliUte database. The constructor fills the province,
' locality and time-zone lists. The first Activated clears bLoading and copies Prog.Clima into the
' controls, while bSyncing stops the combo handlers from writing those values back. Picking a
' province loads its comuni and reference provinces, and picking a comune or locality refreshes
' the coordinates through ScriviCoord. Several edits end in ScriviDatiStag, whose change to lblGG
' cascades through the zone and heating labels.
Imports it.zenvozo.base

Public Class FrmClima
    ''' <summary>
    ''' Stays True until the first Activated, so the mode radio handlers ignore the checks made
    ''' while the form is being built.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' True only while Activated copies Prog.Clima into the combos, so their handlers update the
    ''' lists without writing Sigla, ID or SiglaRif back.
    ''' </summary>
    Private bSyncing As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
        CaricaProv()
        CaricaLocalita()

        With CboFuso.Items
            .Clear()
            ' Gives 25 items, from -12 to +12. The format writes a sign on non-zero values, so 3
            ' shows as "+3" and 0 as "0". Item index equals offset + 12, which ScriviCoord and
            ' CboFuso_SelectedIndexChanged rely on.
            For i As Integer = -12 To 12
                .Add(i.ToString("+0;-0;0"))
            Next
        End With


        ' Makes grid columns 3 to 11, nine in all, visible.
        For i = 3 To 11
            UcClima1.grdIrr.Columns(i).Visible = True
        Next

    End Sub


#Region "Pnultimo"


    ''' <summary>
    ''' Binds cboProv to every province, showing "sigla - prov" and using ID as the value, with
    ''' nothing selected.
    ''' </summary>
    Private Sub CaricaProv()

        Dim tmp As New DataTable
        Using da As New OleDb.OleDbDataAdapter("SELECT ID, sigla, prov, (sigla & ' - ' & prov) AS testo FROM prov ORDER BY prov", Prog.Clima.ConnCli)
            da.Fill(tmp)
        End Using

        ' The handler is detached while binding, so setting DataSource and SelectedIndex does not
        ' load comuni for a transient selection.
        RemoveHandler cboProv.SelectedIndexChanged, AddressOf CboProv_SelectedIndexChanged

        cboProv.DisplayMember = "testo"
        cboProv.ValueMember = "ID"
        cboProv.DataSource = tmp
        cboProv.SelectedIndex = -1

        AddHandler cboProv.SelectedIndexChanged, AddressOf CboProv_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Rebinds cboLoc to the user localities, with the current climate always added as row 0. bOra
    ''' is 1 when a locality has at least one row in datiOrari.
    ''' </summary>
    Private Sub CaricaLocalita()
        Dim tmp As New DataTable

        Dim strSQL As String = "SELECT L.IDloc, L.nome, IIF((SELECT COUNT(*) FROM datiOrari WHERE IDloc=L.IDloc)>0, 1, 0) AS bOra FROM localita L ORDER BY L.nome"

        Using da As New OleDb.OleDbDataAdapter(strSQL, Prog.Clima.ConnCliUte)
            da.Fill(tmp)
        End Using

        Dim bExists As Boolean = False
        ' Single quotes are doubled so a name like L'Aquila stays valid inside the Select filter.
        bExists = tmp.Select(String.Format("IDloc={0} AND nome='{1}'", Prog.Clima.ID, Prog.Clima.Comune.Replace("'", "''"))).Length > 0

        Dim nr As DataRow = tmp.NewRow
        nr("IDloc") = Prog.Clima.ID
        ' Row 0 takes its hourly flag from the type of the current climate object, not from
        ' datiOrari.
        nr("bOra") = TypeOf Prog.Clima Is ClsClimaOra
        ' When the climate already has a listed row, row 0 is left blank so the same name is not
        ' shown twice, and IndiceLoc then skips it.
        nr("nome") = If(bExists, "", Prog.Clima.Comune)
        tmp.Rows.InsertAt(nr, 0)

        RemoveHandler cboLoc.SelectedIndexChanged, AddressOf CboLoc_SelectedIndexChanged

        cboLoc.DisplayMember = "nome"
        cboLoc.ValueMember = "IDloc"
        cboLoc.DataSource = tmp
        cboLoc.SelectedIndex = -1
        ' Without a listed row, nothing is selected, even though row 0 holds the climate's name.
        If bExists Then
            cboLoc.SelectedIndex = IndiceLoc()
        Else
            cboLoc.SelectedIndex = -1
        End If
        AddHandler cboLoc.SelectedIndexChanged, AddressOf CboLoc_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Row of the current climate's ID. When row 0 is blanked because the location is already
    ''' listed, the listed row is taken, so the blank row is not selected in its place.
    ''' </summary>
    Private Function IndiceLoc() As Integer
        Dim v As DataView = CType(cboLoc.DataSource, DataTable).DefaultView
        For i = If(v(0)("nome").ToString = "" AndAlso Prog.Clima.Comune <> "", 1, 0) To v.Count - 1
            If CInt(v(i)("IDloc")) = Prog.Clima.ID Then Return i
        Next
        Return -1
    End Function


    Private Sub FrmClima_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' From here on, the radio checks below run the mode handlers, which set panel visibility
        ' for the stored IndNorma.
        bLoading = False
        bSyncing = True

        With Prog.Clima
            ' Clearing every button first means none stays checked when no Tag matches IndNorma.
            grpClima.Controls.OfType(Of RadioButton)().ToList().ForEach(Sub(x) x.Checked = False)
            grpClima.Controls.OfType(Of RadioButton)().ToList().ForEach(Sub(x) x.Checked = (CInt(x.Tag) = .IndNorma))

            If Not String.IsNullOrEmpty(.Sigla) Then
                ' FindString is a prefix match on the "sigla - prov" text, so a trimmed Sigla
                ' finds its province row. Selecting it reloads the comuni and cboProv2 before the
                ' next two lines run.
                cboProv.SelectedIndex = cboProv.FindString(.Sigla.Trim)
                ' The comune is picked by ID through ValueMember, not by name.
                cboComune.SelectedValue = .ID
                cboProv2.SelectedIndex = cboProv2.FindString(.SiglaRif)
            End If

        End With
        bSyncing = False
    End Sub


    Private Sub CboProv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProv.SelectedIndexChanged
        ' With no province, the dependent comune and reference-province lists are emptied.
        If (cboProv.SelectedIndex < 0) Then
            cboComune.DataSource = Nothing
            cboProv2.DataSource = Nothing
            Return
        End If

        Dim dr As DataRowView = CType(cboProv.SelectedItem, DataRowView)


        If Not bSyncing Then
            Prog.Clima.Sigla = dr("sigla").ToString()
        End If

        ' Only a user pick, with the combo focused, resets the comune name: Prov in proper case,
        ' for example "ROMA" to "Roma", which the exact search below then selects.
        If cboProv.Focused Then
            Prog.Clima.Comune = StrConv(Prog.Clima.Prov, VbStrConv.ProperCase)
        End If

        Dim tmp As New DataTable
        Dim strSQL As String = "SELECT ID, comune FROM comuni WHERE sigla=@sigla ORDER BY comune"
        Using da As New OleDb.OleDbDataAdapter(strSQL, Prog.Clima.ConnCli)
            ' OleDb binds parameters by position, so the @sigla name is only a label for the
            ' single placeholder.
            da.SelectCommand.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)
            da.Fill(tmp)
        End Using

        RemoveHandler cboComune.SelectedIndexChanged, AddressOf CboComune_SelectedIndexChanged
        cboComune.DisplayMember = "comune"
        cboComune.ValueMember = "ID"
        cboComune.DataSource = tmp
        AddHandler cboComune.SelectedIndexChanged, AddressOf CboComune_SelectedIndexChanged


        ' The comune handler is attached again by now, so this selection runs it: it sets ID,
        ' coordinates and seasonal data. No exact match gives -1, and the handler then does
        ' nothing.
        cboComune.SelectedIndex = cboComune.FindStringExact(Prog.Clima.Comune)

        Dim tmp2 As New DataTable
        ' Lists the provinces linked to the selected one through confProv, ordered by sigla.
        Dim strSQL2 As String = "SELECT P.sigla, P.prov, (P.sigla & ' - ' & P.prov) AS testo FROM prov P INNER JOIN confProv C ON P.sigla=C.siglaConf WHERE C.sigla=@sigla ORDER BY P.sigla"
        Using da As New OleDb.OleDbDataAdapter(strSQL2, Prog.Clima.ConnCli)
            da.SelectCommand.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)
            da.Fill(tmp2)
        End Using

        ' Imposto di default la provincia
        Dim dr2 As DataRowView = CType(cboProv.SelectedItem, DataRowView)
        Dim new_row As DataRow = tmp2.NewRow()
        new_row("sigla") = dr2("sigla")
        new_row("prov") = dr2("prov")
        new_row("testo") = dr2("testo")
        ' Putting the selected province at row 0 makes it the default reference. Binding selects
        ' that row and raises CboProv2_SelectedIndexChanged.
        tmp2.Rows.InsertAt(new_row, 0)

        ' No ValueMember is set; the handler reads the sigla back out of the testo column.
        cboProv2.DisplayMember = "testo"
        cboProv2.DataSource = tmp2

    End Sub
    Private Sub CboProv2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProv2.SelectedIndexChanged
        If cboProv2.SelectedIndex < 0 Then Return
        Dim dr As DataRowView = CType(cboProv2.SelectedItem, DataRowView)
        ' Takes the first two characters of the display text, so "AB - Name" gives "AB".
        If Not bSyncing Then Prog.Clima.SiglaRif = dr("testo").ToString().Substring(0, 2).Trim()
        ScriviDatiStag()
    End Sub

    Public Sub CboComune_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboComune.SelectedIndexChanged
        If cboComune.SelectedIndex < 0 Then Return
        If Not bSyncing Then Prog.Clima.ID = CInt(cboComune.SelectedValue)
        ScriviCoord()
        ScriviDatiStag()
    End Sub


    Private Sub TxtAlt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAlt.KeyPress
        ' Letters and punctuation are swallowed by replacing them with Chr(0), with a beep.
        ' Digits, control keys and other symbols still reach the box.
        If (Char.IsLetter(e.KeyChar) Or Char.IsPunctuation(e.KeyChar)) Then
            e.KeyChar = Chr(0)
            Beep()
        End If
    End Sub

    Private Sub TxtAlt_KeyUp(sender As Object, e As EventArgs) Handles txtAlt.KeyUp
        ' Runs on every key release, so the seasonal data follows the altitude as it is typed.
        Prog.Clima.Alt = ZenvozoUtil.Val(txtAlt.Text)
        ScriviDatiStag()
    End Sub

    Private Sub CboFuso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFuso.SelectedIndexChanged
        ' Reverses the index mapping, so index 13 gives +1 and index 0 gives -12.
        Prog.Clima.FusoOrario = CboFuso.SelectedIndex - 12
    End Sub


    ''' <summary>
    ''' TextChanged fires only when the text actually differs, so the zone and the labels after it
    ''' are refreshed only when the degree-days change.
    ''' </summary>
    Private Sub LblGG_TextChanged(sender As Object, e As EventArgs) Handles lblGG.TextChanged
        lblZona.Text = Prog.Clima.ZC
    End Sub

    Private Sub LblZona_TextChanged(sender As Object, e As EventArgs) Handles lblZona.TextChanged
        lblDrisc.Text = Prog.Clima.Drisc.ToString()
        lblTmeR.Text = Prog.Clima.TmeRisc.ToString("0.0")
    End Sub

    ''' <summary>
    ''' Minutes and seconds boxes go through the Interi key filter, and the degree boxes below
    ''' through Reali.
    ''' </summary>
    Private Sub TxtCoordMin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLatPr.KeyPress, TxtLatSec.KeyPress, txtLongPr.KeyPress, TxtLongSec.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtCoordGr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLatGr.KeyPress, txtLongGr.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtLatGr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLatGr.KeyUp
        ' An empty box counts as 0 degrees instead of being parsed.
        If txtLatGr.Text = "" Then
            Prog.Clima.LatGr = 0
            Return
        End If

        Prog.Clima.LatGr = ZenvozoUtil.Val(txtLatGr.Text)
        ' Int keeps the whole degrees, so 45° 40' (45.67) gives 45. When the degrees differ from
        ' that (decimal degrees), minutes and seconds are cleared.
        If Int(Prog.Clima.Lat) <> Prog.Clima.LatGr Then
            Prog.Clima.LatMin = 0
            Prog.Clima.LatSec = 0
            txtLatPr.Text = ""
            TxtLatSec.Text = ""
        End If
    End Sub

    Private Sub TxtLatPr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLatPr.KeyUp
        If txtLatPr.Text = "" Then
            Prog.Clima.LatMin = 0
            Return
        End If
        ' Whole minutes are stored; an empty box counts as 0.
        Prog.Clima.LatMin = CInt(txtLatPr.Text)
    End Sub

    Private Sub TxtLatSec_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLatSec.KeyUp
        If TxtLatSec.Text = "" Then
            Prog.Clima.LatSec = 0
            Return
        End If
        Prog.Clima.LatSec = CInt(TxtLatSec.Text)
    End Sub


    Private Sub TxtLongGr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLongGr.KeyUp
        If txtLongGr.Text = "" Then
            Prog.Clima.LongGr = 0
            Return
        End If

        Prog.Clima.LongGr = ZenvozoUtil.Val(txtLongGr.Text)
        ' Same rule as latitude: whole-degree input keeps the minutes and seconds, and a decimal
        ' value clears them.
        If Int(Prog.Clima.Longitudine) <> Prog.Clima.LongGr Then
            Prog.Clima.LongMin = 0
            Prog.Clima.LongSec = 0
            txtLongPr.Text = ""
            TxtLongSec.Text = ""
        End If


    End Sub
    Private Sub TxtLongPr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLongPr.KeyUp
        If txtLongPr.Text = "" Then
            Prog.Clima.LongMin = 0
            Return
        End If
        Prog.Clima.LongMin = CInt(txtLongPr.Text)
    End Sub

    Private Sub TxtLongSec_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLongSec.KeyUp
        If TxtLongSec.Text = "" Then
            Prog.Clima.LongSec = 0
            Return
        End If
        Prog.Clima.LongSec = CInt(TxtLongSec.Text)
    End Sub

    ''' <summary>
    ''' Copies the stored coordinates, time zone and altitude into the controls. Setting Text raises
    ''' no KeyUp, so nothing is written back, but setting CboFuso re-stores the same offset through
    ''' its handler.
    ''' </summary>
    Private Sub ScriviCoord()
        With Prog.Clima
            txtLatGr.Text = .LatGr.ToString()
            txtLatPr.Text = .LatMin.ToString()
            TxtLatSec.Text = .LatSec.ToString()
            txtLongGr.Text = .LongGr.ToString()
            txtLongPr.Text = .LongMin.ToString()
            TxtLongSec.Text = .LongSec.ToString()
            ' An offset of -3, for example, selects index 9, the "-3" item.
            CboFuso.SelectedIndex = .FusoOrario + 12
            txtAlt.Text = .Alt.ToString()
        End With

    End Sub

    ''' <summary>
    ''' Reads every seasonal value from Prog.Clima after a change to province, comune, altitude or
    ''' degree-day source.
    ''' </summary>
    Private Sub ScriviDatiStag()
        With Prog.Clima
            lblGG.Text = .GG.ToString("0")
            lblTprog.Text = .Tprog.ToString("0.0")
            lblIms.Text = .Ims.ToString("0.0")
            ' Irradiation above 290 is highlighted in yellow; otherwise the label returns to the
            ' application colour.
            lblIms.BackColor = If(.Ims > 290, Color.Yellow, Prog.ApplCol)
            lblTme.Text = .Tme.ToString("0.0")
            lblTmeR.Text = .TmeRisc.ToString("0.0")
            lblVento.Text = .VventM.ToString("0.0")
            LblRhoA.Text = .RhoA.ToString("0.000")
        End With
    End Sub


    Private Sub RbtNorma_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNorma94.CheckedChanged, rbtNorma16.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        ' The event also fires on the button being unchecked, which is ignored, as is everything
        ' before the first Activated.
        If (bLoading OrElse Not rbt.Checked) Then Return

        Prog.Clima.IndNorma = CByte(rbt.Tag)

        pnlProv.Visible = True
        PnlLoc.Visible = False
        UcClima1.grdIrr.ReadOnly = True
        pnlNorma.Visible = True

        ' The degree-day buttons are cleared before one is re-checked, so a stale choice cannot
        ' remain.
        grpGG.Controls.OfType(Of RadioButton)().ToList().ForEach(Sub(x) x.Checked = False)
        ' The degree-day choice is shown only for IndNorma 1, restoring the stored IndGG. Other
        ' norms force rbtGGdpr, and its handler stores that button's Tag as IndGG.
        If Prog.Clima.IndNorma = 1 Then
            grpGG.Visible = True
            grpGG.Controls.OfType(Of RadioButton)().ToList().ForEach(Sub(x) x.Checked = (CInt(x.Tag) = Prog.Clima.IndGG))
        Else
            grpGG.Visible = False
            rbtGGdpr.Checked = True
        End If


        ScriviCoord()
    End Sub

    Private Sub RbtClimaUte_CheckedChanged(sender As Object, e As EventArgs) Handles RbtClimaUte.CheckedChanged
        If (bLoading OrElse Not RbtClimaUte.Checked) Then Return
        Prog.Clima.IndNorma = CInt(RbtClimaUte.Tag)

        pnlProv.Visible = False
        PnlLoc.Visible = True
        grpGG.Visible = False
        pnlNorma.Visible = False
        ' Selecting the climate's own row raises CboLoc_SelectedIndexChanged when the index
        ' changes, which reopens the climate and writes its coordinates.
        cboLoc.SelectedIndex = IndiceLoc()
        ScriviCoord()
    End Sub


    Private Sub RbtGG_CheckedChanged(sender As Object, e As EventArgs) Handles rbtGGdpr.CheckedChanged, rbtGGnorma.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)

        ' Each toggle raises this for both buttons; only the newly checked one updates IndGG and
        ' the labels.
        If rbt.Checked Then
            Prog.Clima.IndGG = CByte(rbt.Tag)
            lblGG.Text = Prog.Clima.GG.ToString("0")
            ScriviDatiStag()
        End If
    End Sub


    Private Sub BtnExcel_Click(sender As Object, e As EventArgs) Handles BtnImporta.Click
        ' The import menu opens at the cursor, converted to coordinates relative to the button.
        cmsImporta.Show(BtnImporta, BtnImporta.PointToClient(Cursor.Position))
    End Sub

    Private Sub ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MeseToolStripMenuItem.Click, AnnoToolStripMenuItem.Click
        ' The year item asks for annual data, and the month item for monthly data.
        Dim bAnnuali As Boolean = sender Is AnnoToolStripMenuItem
        Prog.ApriClima(bAnnuali)

        If Prog.Clima.Importa() Then
            ' The list is reloaded so that the imported locality appears before it is selected.
            CaricaLocalita()
            ' Resetting to -1 first guarantees that selecting the climate's row raises
            ' SelectedIndexChanged, even when it was already selected.
            cboLoc.SelectedIndex = -1
            cboLoc.SelectedIndex = IndiceLoc()
        End If

    End Sub

    Private Sub CboLoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoc.SelectedIndexChanged
        If (cboLoc.SelectedIndex < 0) Then Return

        ' Row 0 is the current climate. Its name can be typed and its grid edited, while any
        ' listed locality is shown read-only.
        If cboLoc.SelectedIndex = 0 Then
            cboLoc.DropDownStyle = ComboBoxStyle.DropDown
            UcClima1.grdIrr.ReadOnly = False
        Else
            cboLoc.DropDownStyle = ComboBoxStyle.DropDownList
            UcClima1.grdIrr.ReadOnly = True
        End If

        Dim dr As DataRowView = DirectCast(cboLoc.SelectedItem, DataRowView)
        ' The climate is reopened as hourly or not according to the row's flag, before its ID is
        ' set.
        Prog.ApriClima(Convert.ToBoolean(dr("bOra")))
        Prog.Clima.ID = CInt(cboLoc.SelectedValue)

        Dim IDloc As Object = dr("IDloc")

        ScriviCoord()
    End Sub

    Private Sub CboLoc_TextChanged(sender As Object, e As EventArgs) Handles cboLoc.TextChanged
        ' Only the editable row 0 mode turns typed text into the climate's name.
        If cboLoc.DropDownStyle = ComboBoxStyle.DropDown Then
            Prog.Clima.Comune = cboLoc.Text
        End If
    End Sub

    Private Sub BtnDbUte_Click(sender As Object, e As EventArgs) Handles BtnDbUte.Click
        Dim f As New FrmLocUte()
        ' The list is rebuilt after the modal dialog closes, so changes made there show up.
        f.ShowDialog()
        CaricaLocalita()
    End Sub

    Private Sub BtnRad_Click(sender As Object, e As EventArgs) Handles BtnRad.Click
        FrmClimaOraPan.Show()
    End Sub

    Private Sub FrmClima_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub PnlLoc_VisibleChanged(sender As Object, e As EventArgs) Handles PnlLoc.VisibleChanged
        ' When the locality panel appears with no stored name, the selection is cleared.
        If PnlLoc.Visible AndAlso String.IsNullOrEmpty(Prog.Clima.Comune) Then
            cboLoc.SelectedIndex = -1
        End If
    End Sub

    Private Sub PnlProv_VisibleChanged(sender As Object, e As EventArgs) Handles pnlProv.VisibleChanged
        ' When the province panel appears with no stored sigla, the province is cleared, which in
        ' turn empties the comune and reference lists.
        If pnlProv.Visible AndAlso String.IsNullOrEmpty(Prog.Clima.Sigla) Then
            cboProv.SelectedIndex = -1
        End If
    End Sub


#End Region

End Class
