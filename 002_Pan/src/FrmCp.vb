' Shows, edits, imports and saves the specific-heat curve of a PCM material, stored as rows of
' table cp keyed by IDcurva, in either the user SQLite archive or the predefined OleDb archive.
' Choosing a radio button fills the material combo from that archive, and choosing a material
' loads its curve into calSpec. From calSpec, AggiornaTabella fills the grid and Grafico draws the
' chart. Edits go the other way: AggiornaVettore rebuilds calSpec from the grid, sorted by T, and
' VerificaDoppi removes repeated temperatures before the curve is redrawn or saved. bUte picks the
' connection every query uses, and IDcurva picks the curve.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports it.zenvozo.base

Public Class FrmCp
    Public mat As ClsMateriale
    Public bUte As Boolean              ' true lavora con materiali utente, false con materiali predefiniti

    ''' <summary>
    ''' ID of the material chosen in cboPcm, used as the IDcurva key of its cp rows.
    ''' </summary>
    Dim IDcurva As Integer
    ''' <summary>
    ''' Curve points kept sorted by ascending T; Grafico relies on this order, since it places the
    ''' first point at the left border.
    ''' </summary>
    Dim calSpec As New List(Of (T As Double, Cp As Double, CpDec As Double))
    ''' <summary>
    ''' Material last selected by Activated, so later activations with the same mat do not reselect
    ''' it and reload the curve.
    ''' </summary>
    Dim matSel As ClsMateriale

    ''' <summary>
    ''' Runs on every activation. Setting a radio button fires RbtPcm_CheckedChanged only when its
    ''' state changes, and that refills the combo. Selecting the matching item then fires
    ''' CboPcm_SelectedIndexChanged, which loads the curve. The owner check comes last, so it
    ''' overrides the ReadOnly set by the radio handler.
    ''' </summary>
    Private Sub FrmCp_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bUte Then
            rbtPcmUte.Checked = True
        Else
            rbtPcmPred.Checked = True
        End If
        If mat IsNot Nothing AndAlso mat IsNot matSel Then
            matSel = mat
            lblDescr.Text = mat.Descr
            For Each cmb In cboPcm.Items
                Dim cbo = DirectCast(cmb, ClsCboItem)       ' cast a ClsCboItem
                If cbo.testo = mat.Descr Then
                    cboPcm.SelectedItem = cbo
                    Exit For
                End If
            Next
        End If
        ' The grid is editable, with its buttons and curve group, only when the owner form is
        ' named FrmArchMat.
        If Owner.Name = "FrmArchMat" Then
            grdCp.ReadOnly = False
            pnlTasti.Visible = True
            grpCurve.Visible = True
        Else
            grdCp.ReadOnly = True
            pnlTasti.Visible = False
            grpCurve.Visible = False
        End If
    End Sub

    Private Sub FrmCp_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The next opening reloads the curve, even for the same material.
        matSel = Nothing
    End Sub

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        AddHandler btnSalva.Click, AddressOf BtnSalva_Click
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Each Tag converts with CBool to whether that button
    ''' stands for the user archive.
    ''' </summary>
    Private Sub RbtPcm_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPcmUte.CheckedChanged, rbtPcmPred.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            bUte = CBool(rbt.Tag)
            grdCp.ReadOnly = True
            Dim sql = "SELECT * FROM materiali WHERE cat='PCM' ORDER BY ID"
            Dim reader As IDataReader
            If bUte Then
                reader = New SQLiteCommand(sql, ZenvozoIO.connUte).ExecuteReader
            Else
                reader = New OleDb.OleDbCommand(sql, ZenvozoIO.conn).ExecuteReader
            End If
            cboPcm.Items.Clear()
            While reader.Read
                ' Each item pairs the description with the material ID, and that ID later becomes
                ' IDcurva.
                cboPcm.Items.Add(New ClsCboItem(reader("descr").ToString, CInt(reader("ID"))))
            End While
            reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' A negative index, as after Items.Clear, loads nothing.
    ''' </summary>
    Private Sub CboPcm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPcm.SelectedIndexChanged
        If cboPcm.SelectedIndex >= 0 Then
            IDcurva = CType(cboPcm.SelectedItem, ClsCboItem).indice
            Dim reader As IDataReader
            If bUte Then
                Dim cmd As New SQLiteCommand($"SELECT * FROM cp WHERE IDcurva={IDcurva} ORDER BY T", ZenvozoIO.connUte)
                ' If the query throws for any reason, the cp table is created and the same query
                ' is run again.
                Try
                    reader = cmd.ExecuteReader
                Catch ex As Exception
                    cmd.CommandText = "CREATE TABLE cp (IDcurva INTEGER DEFAULT 0, T DOUBLE DEFAULT 0, Cp DOUBLE DEFAULT 0, " &
                        "CpDec DOUBLE DEFAULT 0)"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = $"SELECT * FROM cp WHERE IDcurva={IDcurva} ORDER BY T"
                    reader = cmd.ExecuteReader
                End Try
            Else
                Dim cmd As New OleDb.OleDbCommand($"SELECT * FROM cp WHERE IDcurva={IDcurva} ORDER BY T", ZenvozoIO.conn)
                Try
                    reader = cmd.ExecuteReader
                Catch ex As Exception
                    cmd.CommandText = "CREATE TABLE cp (IDcurva INTEGER DEFAULT 0, T DOUBLE DEFAULT 0, Cp DOUBLE DEFAULT 0, " &
                        "CpDec DOUBLE DEFAULT 0)"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = $"SELECT * FROM cp WHERE IDcurva={IDcurva} ORDER BY T"
                    reader = cmd.ExecuteReader
                End Try
            End If
            calSpec = New List(Of (T As Double, Cp As Double, CpDec As Double))
            Do While reader.Read
                Dim T As Double = CDbl(reader("T"))
                Dim Cp As Double = CDbl(reader("Cp"))
                ' A null CpDec takes the Cp value, so both curves coincide at that point.
                Dim CpDec As Double = If(IsDBNull(reader("CpDec")), Cp, CDbl(reader("CpDec")))
                calSpec.Add((T, Cp, CpDec))
            Loop
            reader.Close()
            AggiornaTabella()
            Grafico()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from calSpec: it adds one row per point, then writes T, Cp and CpDec into
    ''' columns 0, 1 and 2.
    ''' </summary>
    Private Sub AggiornaTabella()
        With grdCp.Rows
            If .Count > 0 Then
                .Clear()
            End If
            If calSpec.Any Then
                .Add(calSpec.Count)
                For n = 0 To calSpec.Count - 1
                    Dim t = calSpec(n)
                    .Item(n).Cells(0).Value = t.T
                    .Item(n).Cells(1).Value = t.Cp
                    .Item(n).Cells(2).Value = t.CpDec
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns at once on an empty list, leaving the previous image in place. Otherwise the old
    ''' image is disposed before the scale is checked, so a curve whose first and last T are equal
    ''' leaves the box empty.
    ''' </summary>
    Private Sub Grafico()
        If Not calSpec.Any Then
            Exit Sub
        End If
        Dim bmp As New Bitmap(picCp.ClientSize.Width, picCp.ClientSize.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)

        Dim bkBrush As Brush = New SolidBrush(Me.BackColor)
        Dim XYpen As New Pen(Color.Black, 2)
        Dim curvaAsc As New Pen(Color.Red, 2)
        Dim curvaDisc As New Pen(Color.Blue, 2)
        Dim fnt As New Font("MS Sans Serif", 8.25, FontStyle.Regular)

        Dim x0, x1, yAsc0, yAsc1, yDis0, yDis1 As Single

        Dim BordoG As Integer = 30
        Dim oldImg As Image = picCp.Image
        picCp.Image = Nothing
        If oldImg IsNot Nothing Then oldImg.Dispose()
        Dim passo, dX, dY As Single
        ' calcolo coeff. scala
        Dim minT As Double = calSpec(0).T, maxT As Double = calSpec(calSpec.Count - 1).T, minCp As Double, maxCp As Double
        ' Equal extremes would make dX a division by zero.
        If minT = maxT Then     ' un unico valore
            g.Dispose()
            bmp.Dispose()
            bkBrush.Dispose()
            XYpen.Dispose()
            curvaAsc.Dispose()
            curvaDisc.Dispose()
            fnt.Dispose()
            Exit Sub
        Else
            minCp = calSpec(0).Cp
            maxCp = calSpec(0).Cp
            For ind = 0 To calSpec.Count - 1
                If minCp > calSpec(ind).Cp Then minCp = calSpec(ind).Cp
                If minCp > calSpec(ind).CpDec Then minCp = calSpec(ind).CpDec
                If maxCp < calSpec(ind).Cp Then maxCp = calSpec(ind).Cp
                If maxCp < calSpec(ind).CpDec Then maxCp = calSpec(ind).CpDec
            Next
            ' Pads the range by rounding each end and adding one unit. For example, Cp values from
            ' 1.8 to 2.4 both round to 2, giving an axis from 1 to 3.
            maxCp = Math.Round(maxCp) + 1
            minCp = Math.Round(minCp) - 1
        End If

        ' Pixels per degree. For example, a 400 px wide box with T from 10 to 70 gives
        ' (400-60)/60, about 5.67.
        dX = (picCp.ClientSize.Width - 2 * BordoG) / (maxT - minT)
        dY = (picCp.ClientSize.Height - 2 * BordoG) / (maxCp - minCp)
        g.FillRectangle(bkBrush, 0, 0, picCp.ClientSize.Width, picCp.ClientSize.Height)      ' sfondo grey
        g.FillRectangle(Brushes.White, BordoG, BordoG, picCp.ClientSize.Width - 2 * BordoG, picCp.ClientSize.Height - 2 * BordoG)
        ' assi
        ' linee orizzontali
        passo = (picCp.ClientSize.Height - 2 * BordoG) / 5
        ' Four inner grid lines split the height into five bands. Labels are drawn bottom-up, at
        ' minCp plus i fifths of the range.
        For i = 1 To 4
            g.DrawLine(Pens.Blue, BordoG, BordoG + i * passo, picCp.ClientSize.Width - BordoG, BordoG + i * passo)
            g.DrawString((minCp + i * (maxCp - minCp) / 5).ToString("0.0"), fnt, Brushes.Black, 0, picCp.ClientSize.Height - BordoG - passo * i - 4)
        Next
        g.DrawString("[kJ/kgK]", fnt, Brushes.Black, 0, 15)

        ' linee verticali
        passo = (picCp.ClientSize.Width - 2 * BordoG) / 6
        For i = 1 To 5
            g.DrawLine(Pens.Blue, BordoG + i * passo, BordoG, BordoG + i * passo, picCp.ClientSize.Height - BordoG)
            g.DrawString((minT + i * (maxT - minT) / 6).ToString("0.0"), fnt, Brushes.Black, BordoG + i * passo - 10, picCp.ClientSize.Height - 25)
        Next
        g.DrawString("[°C]", fnt, Brushes.Black, BordoG + 6 * passo - 10, picCp.ClientSize.Height - 25)
        ' asse delle ordinate
        If minT < 0 And maxT > 0 Then
            g.DrawLine(XYpen, BordoG - CSng(minT * dX), BordoG, BordoG - CSng(minT * dX), picCp.ClientSize.Height - BordoG)
        End If
        g.DrawRectangle(Pens.Black, BordoG, BordoG, picCp.ClientSize.Width - 2 * BordoG, picCp.ClientSize.Height - 2 * BordoG)

        ' curva
        x0 = BordoG
        yAsc0 = picCp.ClientSize.Height - BordoG - dY * (calSpec(0).Cp - minCp)
        yDis0 = picCp.ClientSize.Height - BordoG - dY * (calSpec(0).CpDec - minCp)
        For n = 1 To calSpec.Count - 1
            Dim valP = calSpec(n - 1)
            Dim val = calSpec(n)
            passo = dX * (val.T - valP.T)
            x1 = x0 + passo
            passo = dY * (val.CpDec - valP.CpDec)
            yDis1 = yDis0 - passo
            g.DrawLine(curvaDisc, x0, yDis0, x1, yDis1)

            passo = dY * (val.Cp - valP.Cp)
            yAsc1 = yAsc0 - passo
            g.DrawLine(curvaAsc, x0, yAsc0, x1, yAsc1)

            x0 = x1
            yAsc0 = yAsc1
            yDis0 = yDis1
        Next
        g.Flush()
        ' The bitmap now belongs to picCp and is disposed on the next redraw.
        picCp.Image = bmp
        g.Flush()
        g.Dispose()

        XYpen.Dispose()
        fnt.Dispose()
        bkBrush.Dispose()
        curvaAsc.Dispose()
        curvaDisc.Dispose()
    End Sub

    ''' <summary>
    ''' Redraws so the bitmap matches the new client size.
    ''' </summary>
    Private Sub FrmCp_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Grafico()
    End Sub

    ''' <summary>
    ''' Reads grid rows 0 to Count-2, leaving out the last grid row. A row with an empty T or Cp is
    ''' skipped. A missing or zero CpDec becomes Cp.
    ''' </summary>
    Private Sub AggiornaVettore()
        ' aggiorna calSpec
        calSpec = New List(Of (T As Double, Cp As Double, CpDec As Double))
        With grdCp.Rows
            For n = 1 To .Count - 1
                Dim T As Double, Cp As Double, CpDec As Double
                If Convert.ToString(.Item(n - 1).Cells(0).Value) <> "" AndAlso Convert.ToString(.Item(n - 1).Cells(1).Value) <> "" Then
                    T = ZenvozoUtil.Val(.Item(n - 1).Cells(0).Value.ToString)
                    Cp = ZenvozoUtil.Val(.Item(n - 1).Cells(1).Value.ToString)
                    CpDec = If(.Item(n - 1).Cells(2).Value Is Nothing, Cp, ZenvozoUtil.Val(.Item(n - 1).Cells(2).Value.ToString))
                    If CpDec = 0 Then CpDec = Cp
                Else
                    Continue For
                End If
                ' Insertion sort: the point goes before the first entry whose T is greater than or
                ' equal to it, or at the end. For example, with T 10 and 30 stored, 20 gets k=1.
                ' Equal temperatures end up adjacent, which is what VerificaDoppi needs.
                If Not calSpec.Any Then
                    calSpec.Add((T, Cp, CpDec))
                Else
                    Dim k As Integer = 0
                    Do While T > calSpec(k).T
                        k += 1
                        If k >= calSpec.Count Then Exit Do
                    Loop
                    calSpec.Insert(k, (T, Cp, CpDec))
                End If
            Next
        End With
        VerificaDoppi()
    End Sub

    ''' <summary>
    ''' Applies the grid edits: it rebuilds the list, rewrites the grid sorted, then redraws.
    ''' </summary>
    Private Sub BtnAgg_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        AggiornaVettore()
        AggiornaTabella()
        Grafico()
    End Sub

    ''' <summary>
    ''' Finds the first adjacent pair with equal T and shows frmTdoppia modally with both values. A
    ''' choice of 1 removes the earlier point, and any other choice removes the later one. It then
    ''' calls itself to rescan from the start, removing one point per call until none repeat.
    ''' </summary>
    Private Sub VerificaDoppi()
        Dim cc, cs As (T As Double, Cp As Double, CpDec As Double)
        Dim fDop As Boolean = False
        For n = 1 To calSpec.Count - 1
            cc = calSpec(n - 1)
            cs = calSpec(n)
            If cs.T = cc.T Then
                With frmTdoppia
                    .lblT.Text = cc.T.ToString
                    .lblCp0.Text = cc.Cp.ToString
                    .lblCpDec0.Text = cc.CpDec.ToString
                    .lblCP1.Text = cs.Cp.ToString
                    .lblCpDec1.Text = cs.CpDec.ToString
                    .ShowDialog()
                    If .scelta = 1 Then
                        calSpec.RemoveAt(n - 1)
                    Else
                        calSpec.RemoveAt(n)
                    End If
                End With
                fDop = True
                Exit For
            End If
        Next
        ' se trovato doppio ripete
        If fDop Then
            VerificaDoppi()
        End If
    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles btnImporta.Click
        Dim fileName As String = CercaFile()
        If fileName IsNot Nothing Then
            LeggiFileTesto(fileName)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, otherwise the chosen path.
    ''' </summary>
    Private Function CercaFile() As String
        Dim FD As New OpenFileDialog With {
            .InitialDirectory = ZenvozoIO.percorsoUte,
            .Filter = "File csv (*.csv)|*.csv|File di testo (*.txt)|*.txt|Tutti i file (*.*)|*.*"
        }
        If FD.ShowDialog = DialogResult.Cancel Then
            Return Nothing
        End If
        Return FD.FileName
    End Function

    ''' <summary>
    ''' Replaces calSpec with the file contents. Each line must split on ';' into at least three
    ''' fields, T;Cp;CpDec, and any further fields are ignored. Unlike grid edits, a zero CpDec is
    ''' kept here. Nothing is stored until Salva.
    ''' </summary>
    Private Sub LeggiFileTesto(fileName As String)
        Dim val(2) As String
        Using txt As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(fileName)
        calSpec = New List(Of (T As Double, Cp As Double, CpDec As Double))
        Do While Not txt.EndOfStream
            val = txt.ReadLine.Split(";"c)
            If val.Length < 3 Then Continue Do
            ' Lines whose Cp is zero are skipped. Rows are sorted by T after reading, with no
            ' duplicate check.
            If ZenvozoUtil.Val(val(1)) <> 0 Then
                Dim T As Double = ZenvozoUtil.Val(val(0))
                Dim Cp As Double = ZenvozoUtil.Val(val(1))
                Dim CpDec As Double = ZenvozoUtil.Val(val(2))
                calSpec.Add((T, Cp, CpDec))
            End If
        Loop
        End Using
        calSpec.Sort(Function(a, b) a.T.CompareTo(b.T))
        AggiornaTabella()
        Grafico()
    End Sub

    ''' <summary>
    ''' Clears only the grid; calSpec and the chart stay until the list is rebuilt. Saving after
    ''' clearing writes an empty curve, deleting the stored rows.
    ''' </summary>
    Private Sub BtnElim_Click(sender As Object, e As EventArgs) Handles btnElim.Click
        If grdCp.Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("Eliminare tutti i dati in tabella?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            grdCp.Rows.Clear()
        End If
    End Sub

    ''' <summary>Writes the curve in the grid over the stored curve IDcurva of the chosen archive.</summary>
    Private Sub BtnSalva_Click(sender As Object, e As EventArgs)
        ' AggiornaVettore runs first, so the saved points come from the grid, sorted and
        ' deduplicated.
        If cboPcm.SelectedIndex < 0 Then Exit Sub
        AggiornaVettore()
        Dim cnn As IDbConnection = If(bUte, CType(ZenvozoIO.connUte, IDbConnection), ZenvozoIO.conn)
        ' The delete and all the inserts share one transaction. If any command throws, Commit is
        ' skipped and disposing the transaction rolls it back, leaving the old curve.
        Using tr = cnn.BeginTransaction
            Using cmd = Comando(cnn, "DELETE FROM cp WHERE IDcurva=@IDcurva", IDcurva)
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            End Using
            For Each v In calSpec
                Using cmd = Comando(cnn, "INSERT INTO cp (IDcurva, T, Cp, CpDec) VALUES (@IDcurva, @T, @Cp, @CpDec)", IDcurva, v.T, v.Cp, v.CpDec)
                    cmd.Transaction = tr
                    cmd.ExecuteNonQuery()
                End Using
            Next
            tr.Commit()
        End Using
        AggiornaTabella()
        Grafico()
        MessageBox.Show("Curva salvata")
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
