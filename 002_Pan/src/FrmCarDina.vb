''' <summary>
''' Lists each entry of parete.materiali as one grid row and lets the user edit that entry's CarDina
''' values. Carica clears and rebuilds the grid every time the form is activated, calling ScriviRiga
''' once per entry. ScriviRiga fills the category colour, description, lambda, Mu and Wmax columns,
''' choosing measured or calculated values from CarDina.Bdina. Clicking a "Modifica" cell opens
''' FrmCarDinaMat on a clone of that CarDina, and the result is stored and the row redrawn only when
''' the dialog returns OK.
''' </summary>
Public Class FrmCarDina
    ''' <summary>
    ''' Must be assigned before the form is first activated, because Carica reads it without a null
    ''' check.
    ''' </summary>
    Public parete As ClsParetePan

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
    End Sub
    Private Sub FrmCarDina_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        Carica()
    End Sub
    Private Sub Carica()
        GrdStrati.Rows.Clear()
        If parete.materiali.Any Then
            ' All rows are added at once so ScriviRiga can address rows by position; an empty list
            ' leaves the grid empty.
            GrdStrati.Rows.Add(parete.materiali.Count)
            For i As Int32 = 1 To parete.materiali.Count
                ScriviRiga(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Index is 1-based: Index 3 writes list item 2 into grid row 2 and shows "3" in that row's
    ''' header.
    ''' </summary>
    Private Sub ScriviRiga(ByVal Index As Int32)
        With parete.materiali.Item(Index - 1)
            With GrdStrati.Rows(Index - 1)
                Dim Col As Color = ZenvozoGraf.Colore(parete.materiali.Item(Index - 1).cat)
                .HeaderCell.Value = Index.ToString
                With .Cells("ColTipo")
                    .Style.BackColor = Col
                    .Value = parete.materiali.Item(Index - 1).cat
                End With
                With .Cells("ColDescr")
                    If parete.materiali.Item(Index - 1).bUte = 1 Then
                        .Style.ForeColor = Color.Blue
                    Else
                        .Style.ForeColor = Color.Black
                    End If
                    .Value = parete.materiali.Item(Index - 1).Descr
                End With
            End With
            ' Bdina 2 shows the measured LambdaMis.VxRif, while any other value shows LambdaD with
            ' three decimals.
            If .CarDina.Bdina = 2 Then
                GrdStrati.Rows(Index - 1).Cells("ColBdina").Value = "Misure di laboratorio"
                GrdStrati.Rows(Index - 1).Cells("ColLambdaD").Value = .CarDina.LambdaMis.VxRif
            Else
                GrdStrati.Rows(Index - 1).Cells("ColBdina").Value = "Calcoli secondo UNI EN ISO 10456"
                GrdStrati.Rows(Index - 1).Cells("ColLambdaD").Value = .CarDina.LambdaD.ToString("0.000")
            End If
            ' A Mu of -1 is shown as "var" instead of a number.
            If .Mu = -1 Then
                GrdStrati.Rows(Index - 1).Cells("ColMu").Value = "var"
            Else
                GrdStrati.Rows(Index - 1).Cells("ColMu").Value = .Mu.ToString("0")
            End If
            If .CarDina.Bdina = 2 Then
                GrdStrati.Rows(Index - 1).Cells("ColWmax").Value = .CarDina.Wmis.Vx.Last
            Else
                GrdStrati.Rows(Index - 1).Cells("ColWmax").Value = .CarDina.W100.ToString("0.000")
            End If
            GrdStrati.Rows(Index - 1).Cells("ColMod").Value = "Modifica"
        End With
    End Sub
    Private Sub GrdStrati_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdStrati.CellClick
        ' Header clicks give negative indices, so they are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso GrdStrati.Columns(e.ColumnIndex).Name = "ColMod" Then
            With My.Forms.FrmCarDinaMat
                .btnIns.Text = "OK"
                .btnIns.Width = 80
                ' A clone is passed so that edits made in the dialog and then cancelled leave the
                ' entry unchanged.
                .CarDina = parete.materiali.Item(e.RowIndex).CarDina.Clone
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    parete.materiali.Item(e.RowIndex).CarDina = .CarDina
                    ' The grid row index is 0-based, so 1 is added to match ScriviRiga's 1-based
                    ' Index.
                    ScriviRiga(e.RowIndex + 1)
                End If
            End With
        End If
    End Sub
    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
