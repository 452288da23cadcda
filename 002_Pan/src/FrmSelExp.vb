' Dialog that collects a date range and six on/off choices, which the caller reads from the public
' fields after the form hides. Each picker's change limits the other picker, so the start can
' never pass the end. Showing the form reloads both pickers from DataIni and DataFin.
Imports it.zenvozo.base.ZenvozoForm

Public Class FrmSelExp
    ''' <summary>
    ''' Indexed by each checkbox's Tag, so the tags must be 0 to 5.
    ''' </summary>
    Public Bexp(5) As Boolean
    Public DataIni As Date
    Public DataFin As Date
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        ' Cancel pushes the start past any chosen end, so the caller sees DataIni later than
        ' DataFin.
        DataIni = New Date(3000, 1, 1)
        Me.Hide()
    End Sub
    Private Sub DtpIni_ValueChanged(sender As Object, e As EventArgs) Handles DtpIni.ValueChanged
        DataIni = DtpIni.Value
        DtpFin.MinDate = DataIni
    End Sub
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If DataFin < DataIni Then
            MessageBox.Show("Intervallo temporale nullo")
            Exit Sub
        End If
        Me.Hide()
    End Sub
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ColForm(Me, My.Resources.pan, applCol)


    End Sub

    Private Sub FrmSelExp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ChkExp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkExpUR.CheckedChanged, ChkExpW.CheckedChanged, ChkExpT.CheckedChanged, ChkExpP.CheckedChanged, ChkExpMa.CheckedChanged, ChkExpFlusso.CheckedChanged
        Dim mychk As CheckBox
        mychk = sender
        ' Tag is converted implicitly to the array index.
        Bexp(mychk.Tag) = mychk.Checked
    End Sub

    Private Sub DtpFin_ValueChanged(sender As Object, e As EventArgs) Handles DtpFin.ValueChanged
        DataFin = DtpFin.Value
        DtpIni.MaxDate = DataFin
    End Sub

    Private Sub FrmSelExp_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Copied first, because changing limits can clamp a picker's Value and fire ValueChanged,
        ' overwriting DataIni or DataFin.
        Dim ini As Date = DataIni
        Dim fin As Date = DataFin
        ' Widen every bound before narrowing, so no new MinDate exceeds an old MaxDate and throws.
        DtpIni.MinDate = DateTimePicker.MinimumDateTime
        DtpIni.MaxDate = DateTimePicker.MaximumDateTime
        DtpFin.MinDate = DateTimePicker.MinimumDateTime
        DtpFin.MaxDate = DateTimePicker.MaximumDateTime
        DtpIni.MinDate = ini
        DtpIni.MaxDate = fin
        DtpIni.Value = ini
        DtpFin.MinDate = ini
        DtpFin.MaxDate = fin
        DtpFin.Value = fin
    End Sub

End Class
