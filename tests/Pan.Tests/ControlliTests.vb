Imports System.Data.SQLite

''' <summary>Controlli e maschere della libreria, mostrati sotto Xvfb.</summary>
Public Class ControlliTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own
    ''' GUID-named database path under the temp folder and no test sees records saved by another.
    ''' </summary>
    Public Sub New()
        ' AppContext.BaseDirectory ends with a separator, and trimming both slash kinds leaves the
        ' folder path without one on any platform.
        ZenvozoIO.percorsoAppl = AppContext.BaseDirectory.TrimEnd("/"c, "\"c)
        ZenvozoIO.percorsoDb = IO.Path.Combine(IO.Path.GetTempPath(), "controlliTest" & Guid.NewGuid.ToString("N"))
    End Sub

    <Fact>
    Public Sub UcClimaMostraIMesiDelClima()
        ' The project and its ClimaProva climate are set before the control is constructed,
        ' because the assertions just after New UcClima expect the grid to be filled already.
        ZenvozoIO.Prog = New ClsProg With {.Clima = New ClimaProva}
        Using uc As New UcClima
            Assert.Equal(12, uc.grdIrr.Rows.Count)
            ' Grid rows are zero-based and months are one-based, so row 0 carries month 1 and row
            ' 11 carries month 12.
            Assert.Equal(ZenvozoUtil.Mese(1), uc.grdIrr.Rows(0).HeaderCell.Value)
            Assert.Equal(1.7, CDbl(uc.grdIrr.Rows(0).Cells(0).Value), 3)
            Assert.Equal(3.1, CDbl(uc.grdIrr.Rows(11).Cells(0).Value), 3)
        End Using
    End Sub

    <Fact>
    Public Sub UcClimaScriveLeModificheNelClima()
        ZenvozoIO.Prog = New ClsProg With {.Clima = New ClimaProva}
        Using uc As New UcClima
            ' Row 1 maps to month 2. Column 2 is typed as a percentage, so entering 50 is read
            ' back as Urel(2) = 0.5. Both values are checked only after the control has been
            ' disposed.
            uc.grdIrr.Rows(1).Cells(0).Value = 6.5
            uc.grdIrr.Rows(1).Cells(2).Value = 50.0
        End Using
        Assert.Equal(6.5, ZenvozoIO.Prog.Clima.Te(2), 3)
        Assert.Equal(0.5, ZenvozoIO.Prog.Clima.Urel(2), 3)
    End Sub

    <Fact>
    Public Sub MaterialeNuovoFinisceNellArchivioUtente()
        ' The form is shown so that the control's buttons are visible, since PerformClick raises
        ' Click only on a button that can be selected.
        Using f As New Form, uc As New UcArchMat
            f.Controls.Add(uc)
            f.Show()
            CType(uc.Controls("btnNuovo"), Button).PerformClick()
            uc.Controls("txtDescr").Text = "Lana di prova"
            ' Lambda is typed with a decimal comma and thickness with a point, yet they are read
            ' back as 0.035 and 0.08, so the form must accept either separator.
            uc.Controls("txtLambda").Text = "0,035"
            uc.Controls("txtSpess").Text = "0.08"
            CType(uc.Controls("btnSalva"), Button).PerformClick()
            Assert.Equal("Lana di prova", uc.materiale.Descr)
        End Using
        ' The query runs after the control has been disposed, so finding the row proves the save
        ' reached the user database.
        Using cmd As New SQLiteCommand("SELECT lambda, spess FROM materiali WHERE descr=@d AND nr=0", ZenvozoIO.connUte)
            cmd.Parameters.AddWithValue("@d", "Lana di prova")
            Using DR = cmd.ExecuteReader
                Assert.True(DR.Read)
                Assert.Equal(0.035, DR.GetDouble(0), 6) : Assert.Equal(0.08, DR.GetDouble(1), 6)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LocalitaUtenteApertaNelClimaDelProgetto()
        ' The locality is saved through its own user connection. The project then receives an
        ' empty ClsClima, so Comune and Te can only come from opening that locality.
        Dim c As New ClimaProva With {.Comune = "Località di prova"}
        c.SalvaUte(c.ConnCliUte)
        ZenvozoIO.Prog = New ClsProg With {.Clima = New ClsClima}
        Using f As New FrmLocUte
            f.Show()
            Dim grd = f.Controls.OfType(Of DataGridView).First
            Dim riga = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("nome").Value.ToString = "Località di prova")
            ' Setting CurrentCell selects the row that the "Apri" button then opens.
            grd.CurrentCell = riga.Cells("nome")
            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Apri").PerformClick()
        End Using
        Assert.Equal("Località di prova", ZenvozoIO.Prog.Clima.Comune)
        Assert.True(ZenvozoIO.Prog.Clima.IndNorma < 0)
        Assert.Equal(1.7, ZenvozoIO.Prog.Clima.Te(1), 3)
    End Sub
End Class
