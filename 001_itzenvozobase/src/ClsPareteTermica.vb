Imports System.Data.OleDb
Imports System.Data.SQLite
Imports MigraDoc.DocumentObjectModel

''' <summary>
''' Parete con trasmittanza (UNI EN ISO 6946), resistenze superficiali e parametri dinamici
''' (UNI EN ISO 13786); lettura e salvataggio delle tabelle pareti / paretiMat.
''' </summary>
Public Class ClsPareteTermica
    Inherits ClsPareteBase

    ''' <summary>Orientamento della faccia: Fuori = parete verticale.</summary>
    Public Enum DimFac
        Fuori = 1
    End Enum

    Protected mU, mRes, mArea As Double
    Protected mRse As Double = 0.04
    Protected mOrient As Integer = 1
    ''' <summary>1 = lato esterno verso un ambiente (Rse = Rsi), 0 = aria esterna o terreno.</summary>
    Protected mBint As Byte
    Private mRsi As Double = 0.13, mRsiEst As Double = 0.125, mRseEst As Double = 0.074
    Private mUest, mMassaSupInt, mSpessFuoriInterc As Double
    Private mBvent As Byte
    Private mParInerz As New ClsParInerz
    Public SupEst As New ClsSupEsterna

    Public Overridable Property U As Double
        Get
            Return mU
        End Get
        Set(value As Double)
            mU = value
        End Set
    End Property
    Public Overridable Property Rse As Double
        Get
            Return mRse
        End Get
        Set(value As Double)
            mRse = value
        End Set
    End Property
    Public Property Rsi As Double
        Get
            Return mRsi
        End Get
        Set(value As Double)
            mRsi = value
        End Set
    End Property
    ''' <summary>Resistenza superficiale esterna estiva.</summary>
    Public Property RseEst As Double
        Get
            Return mRseEst
        End Get
        Set(value As Double)
            mRseEst = value
        End Set
    End Property
    ''' <summary>-2 solaio tra ambienti, -1 pavimento, 0 copertura, 1..8 parete (S, SE, E, NE, N, NO, O, SO).</summary>
    Public Overridable Property Orient As Integer
        Get
            Return mOrient
        End Get
        Set(value As Integer)
            ' Setting Orient immediately re-derives all four surface resistances through CalcRs,
            ' so any Rsi or Rse assigned earlier is replaced. When layers exist, U is recalculated
            ' as well.
            mOrient = value
            CalcRs()
        End Set
    End Property
    ''' <summary>Superficie [m²].</summary>
    Public Property Area As Double
        Get
            Return mArea
        End Get
        Set(value As Double)
            mArea = value
        End Set
    End Property
    Public ReadOnly Property Uest As Double
        Get
            Return mUest
        End Get
    End Property
    ''' <summary>Massa superficiale senza intonaci (INT) e barriere al vapore (VPT) [kg/m²].</summary>
    Public ReadOnly Property MassaSupInt As Double
        Get
            Return mMassaSupInt
        End Get
    End Property
    ''' <summary>Indice (da 1) dello strato ventilato, 0 se assente.</summary>
    Public ReadOnly Property Bvent As Byte
        Get
            Return mBvent
        End Get
    End Property
    Public ReadOnly Property SpessFuoriInterc As Double
        Get
            Return mSpessFuoriInterc
        End Get
    End Property
    Public ReadOnly Property ParInerz As ClsParInerz
        Get
            Return mParInerz
        End Get
    End Property
    ''' <summary>Trasmittanza termica periodica invernale [W/m²K].</summary>
    Public ReadOnly Property Yie As Double
        Get
            Return mParInerz.Yie
        End Get
    End Property

    ''' <summary>Resistenze superficiali da orientamento e lato esterno, poi ricalcolo.</summary>
    Public Sub CalcRs()
        ' The side flag is passed as its complement: mBint 1 becomes 0 and mBint 0 becomes 1.
        ' Without layers only the resistances change, and mU keeps its stored or read value.
        CalcoliParete.CalcRs(mOrient, If(mBint = 1, 0, 1), mRsi, mRsiEst, mRse, mRseEst)
        If materiali.Count > 0 Then CalcU()
    End Sub

    ''' <summary>Ricalcola le resistenze da cui dipende la verifica superficiale (BmuffaSup, BcondSup).</summary>
    Public Sub VerCondSup()
        ' The surface checks depend on Rsi, Rse and the layer resistances, which are all refreshed
        ' by the full CalcU pass.
        CalcU()
    End Sub
    ''' <summary>Resistenza totale, U invernale ed estiva, spessore, massa e parametri dinamici.</summary>
    Public Overridable Sub CalcU()
        ' Total resistance, summer resistance, thickness, mass, ventilated layer and intercapedine
        ' thickness all come from one pass over the ordered layer list.
        Dim r = CalcoliParete.Resistenze(materiali, mOrient, mRsi, mRse, mRsiEst, mRseEst)
        mRes = r.Res
        ' A zero total resistance gives U = 0 instead of a division by zero. Otherwise U is the
        ' reciprocal; for example, Res 2.5 m²K/W gives U 0.4 W/m²K.
        mU = If(r.Res = 0, 0, 1 / r.Res)
        mUest = If(r.ResEst = 0, 0, 1 / r.ResEst)
        mSpess = r.Spess
        mMassaSupInt = r.MassaSupInt
        mBvent = r.Bvent
        mSpessFuoriInterc = r.SpessFuoriInterc
        ' This must come after mU is assigned, because Calcola receives the freshly computed U.
        mParInerz.Calcola(materiali, mU, mRsi, mRse, mRsiEst, mRseEst)
    End Sub

    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim cp As ClsPareteTermica = MyBase.CreaCopia
        ' Fields of this class are copied onto the copy built by the base class.
        cp.mOrient = mOrient : cp.mBint = mBint : cp.mArea = mArea
        cp.mRsi = mRsi : cp.mRse = mRse : cp.mRsiEst = mRsiEst : cp.mRseEst = mRseEst
        cp.mU = mU : cp.mRes = mRes
        ' The external surface is cloned so the copy does not share the same SupEst object with
        ' the original.
        cp.SupEst = SupEst.Clone
        ' Recalculating from the copied layers rebuilds Uest, mass, Bvent and ParInerz, which are
        ' not copied field by field. Without layers, the copied mU and mRes remain.
        If cp.materiali.Count > 0 Then cp.CalcU()
        Return cp
    End Function

#Region "Griglia e relazione"
    Public Overridable Sub ScriviRiga(grd As DataGridView, index As Integer)
        With grd.Rows(index)
            ' The row header is one-based, so index 0 is shown as "1".
            .HeaderCell.Value = (index + 1).ToString
            .Cells(0).Value = Descr
            .Cells(1).Value = mOrient
            .Cells(2).Value = U
            ' Yie is read from ParInerz, so it reflects the last CalcU.
            .Cells(3).Value = Yie
        End With
    End Sub

    Public Overridable Function CreaDoc() As Document
        Dim doc As New Document
        Dim sec = doc.AddSection
        sec.AddParagraph($"Struttura: {Descr}").Format.Font.Bold = True
        ScriviDettaglio(sec)
        Return doc
    End Function

    ''' <summary>Tabella degli strati dall'esterno all'interno con le resistenze e la trasmittanza.</summary>
    Public Overridable Sub ScriviDettaglio(sec As Section)
        Dim t = sec.AddTable
        t.Borders.Width = 0.5
        For Each w In {"0.8cm", "7.2cm", "1.8cm", "1.8cm", "1.8cm", "1.8cm", "1.8cm"}
            t.AddColumn(w).Format.Alignment = ParagraphAlignment.Center
        Next
        Dim r = t.AddRow
        r.Shading.Color = Colors.LightGray
        ' HeadingFormat makes the grey header row repeat when the table breaks across pages.
        r.HeadingFormat = True
        Dim intest = {"N", "Descrizione", "s [m]", "λ [W/mK]", "ρ [kg/m³]", "R [m²K/W]", "μ [-]"}
        For i = 0 To 6
            r.Cells(i).AddParagraph(intest(i))
        Next
        ' This helper writes the summary rows: only the number, the description and the R column
        ' (index 5, three decimals) are filled.
        Dim riga = Sub(c0 As String, c1 As String, c5 As Double)
                       Dim rr = t.AddRow
                       rr.Cells(0).AddParagraph(c0)
                       rr.Cells(1).AddParagraph(c1)
                       rr.Cells(5).AddParagraph(c5.ToString("0.000"))
                   End Sub
        ' Rows run from outside to inside: Rse first, then the layers in list order, then Rsi and
        ' the totals.
        riga("", "Resistenza superficiale esterna", mRse)
        For i = 0 To materiali.Count - 1
            Dim m = materiali(i)
            Dim rr = t.AddRow
            rr.Cells(0).AddParagraph((i + 1).ToString)
            rr.Cells(1).AddParagraph(m.Descr)
            rr.Cells(2).AddParagraph(m.Spess.ToString("0.000"))
            ' The conductivity cell is left empty when Lambda is zero or negative.
            If m.Lambda > 0 Then rr.Cells(3).AddParagraph(m.Lambda.ToString("0.000"))
            rr.Cells(4).AddParagraph(m.Rho.ToString("0"))
            rr.Cells(5).AddParagraph(m.Res.ToString("0.000"))
            ' A Mu of -1 is printed as "var.". Other values show at most one decimal, e.g. 12.5
            ' gives "12.5" and 10 gives "10".
            rr.Cells(6).AddParagraph(If(m.Mu = -1, "var.", m.Mu.ToString("0.#")))
        Next
        riga("", "Resistenza superficiale interna", mRsi)
        riga("", "Resistenza totale", mRes)
        riga("", "Trasmittanza U [W/m²K]", mU)
        sec.AddParagraph()
    End Sub
#End Region

#Region "Archivi"
    Public Overridable Overloads Sub Apri(cnn As OleDbConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        ' The cat argument is not used. Both overloads funnel into ApriDb through IDbConnection.
        ApriDb(cnn, tabella, tabMat, ID, IDpar)
    End Sub
    Public Overridable Overloads Sub Apri(cnn As SQLiteConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        ApriDb(cnn, tabella, tabMat, ID, IDpar)
    End Sub

    ''' <summary>Colonne della riga parete: descr, orient, area, rsi, rse, U e la superficie esterna.</summary>
    Public Overrides Sub Apri(DR As IDataReader)
        ' The base class reads the common columns first. Every column read here is optional,
        ' checked with HaColonna.
        MyBase.Apri(DR)
        If HaColonna(DR, "orient") Then mOrient = CInt(DR("orient"))
        ' Default resistances are set from the orientation with side flag 1. Stored rsi and rse,
        ' when present, overwrite them just below.
        CalcoliParete.CalcRs(mOrient, 1, mRsi, mRsiEst, mRse, mRseEst)
        If HaColonna(DR, "area") Then mArea = CDbl(DR("area"))
        If HaColonna(DR, "rsi") Then mRsi = CDbl(DR("rsi"))
        If HaColonna(DR, "rse") Then mRse = CDbl(DR("rse"))
        ' mBint is inferred rather than stored. It is 1 when orient is above -2 and Rse equals
        ' Rsi; for example, orient 1 with rsi = rse = 0.13 gives 1, while orient -2 always gives
        ' 0.
        mBint = If(mOrient > -2 AndAlso mRse = mRsi, 1, 0)
        ' The U and spess read here are replaced by the CalcU call in ApriDb whenever layers are
        ' found.
        If HaColonna(DR, "U") Then mU = CDbl(DR("U"))
        If HaColonna(DR, "spess") Then mSpess = CDbl(DR("spess"))
        SupEst.ApriParete(DR)
    End Sub

    Private Sub ApriDb(cnn As IDbConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer)
        ' Only the first matching row is read. If there is none, the wall fields keep their
        ' previous values.
        Using cmd = Comando(cnn, $"SELECT * FROM {tabella} WHERE ID=@ID AND IDpar=@IDpar", ID, IDpar)
            Using DR = cmd.ExecuteReader
                If DR.Read Then Apri(DR)
            End Using
        End Using
        ' The list is cleared so reopening does not append layers. Ordering by nr restores the
        ' one-based positions that SalvaDb writes.
        materiali.Clear()
        Using cmd = Comando(cnn, $"SELECT * FROM {tabMat} WHERE IDpar=@IDpar ORDER BY nr", IDpar)
            Using DR = cmd.ExecuteReader
                While DR.Read
                    Dim m As New ClsMateriale
                    m.Apri(DR)
                    materiali.Add(m)
                End While
            End Using
        End Using
        ' Without layers, U and thickness stay as read from the wall row.
        If materiali.Count > 0 Then CalcU()
    End Sub

    Public Overridable Sub Salva(cnn As OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        SalvaDb(cnn, tabella, tabellaMat, ID, IDpar)
    End Sub
    Public Overridable Sub Salva(cnn As SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        SalvaDb(cnn, tabella, tabellaMat, ID, IDpar)
    End Sub

    Private Sub SalvaDb(cnn As IDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        Dim se = SupEst
        ' This is an insert only. The archive overload of Salva deletes an existing record through
        ' Elimina before calling it.
        Using cmd = Comando(cnn, $"INSERT INTO {tabella} (ID, IDpar, descr, orient, U, spess, massaSup, area, rsi, rse, seAlpha, seEps, seBirr, seBpig, seR, seG, seB, seAzienda, seNome) " &
                            "VALUES (@ID, @IDpar, @descr, @orient, @U, @spess, @massaSup, @area, @rsi, @rse, @seAlpha, @seEps, @seBirr, @seBpig, @seR, @seG, @seB, @seAzienda, @seNome)",
                            ID, IDpar, If(Descr, ""), mOrient, U, mSpess, mMassaSupInt, mArea, mRsi, mRse, se.Alpha, se.Eps, se.bIrr, se.Bpig,
                            se.Colore.R, se.Colore.G, se.Colore.B, If(se.azienda, ""), If(se.nome, ""))
            cmd.ExecuteNonQuery()
        End Using
        ' Layers are numbered 1..n, and this number is the nr used by ApriDb to restore their
        ' order.
        For i = 0 To materiali.Count - 1
            materiali(i).SalvaStrato(cnn, tabellaMat, IDpar, i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Salva nell'archivio utente (tabelle pareti/paretiMat). Se esiste già una struttura con la
    ''' stessa descrizione chiede se sovrascriverla, salvo risposta "a tutti" già data in esito.
    ''' </summary>
    Public Sub Salva(cnn As SQLiteConnection, ByRef esito As ZenvozoIO.Salva)
        Dim IDpar As Object
        ' The match is on the description alone. ExecuteScalar returns the IDpar of the first
        ' matching row, or Nothing when there is none.
        Using cmd As New SQLiteCommand("SELECT IDpar FROM pareti WHERE descr=@descr", cnn)
            cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
            IDpar = cmd.ExecuteScalar
        End Using
        If IDpar IsNot Nothing AndAlso Not IsDBNull(IDpar) Then
            ' The dialog is skipped when esito already holds an "all" answer. Because esito is
            ' ByRef, the answer carries over to later calls in the same batch.
            If esito <> ZenvozoIO.Salva.SiTutti AndAlso esito <> ZenvozoIO.Salva.NoTutti Then
                Using frm As New FrmSalvaProgToArch
                    frm.lblSalva.Text = $"La struttura ""{Descr}"" è già presente in archivio, sovrascriverla?"
                    frm.ShowDialog()
                    esito = frm.DR
                End Using
            End If
            ' A negative answer leaves the archive unchanged. Otherwise the old row and its layers
            ' are deleted and rewritten under the same IDpar.
            If esito < 0 Then Exit Sub
            Elimina(cnn, "pareti", "IDpar", CInt(IDpar))
        Else
            ' A new IDpar is the highest existing value plus one. On an empty table IFNULL makes
            ' this 0 + 1 = 1.
            Using cmd As New SQLiteCommand("SELECT IFNULL(MAX(IDpar), 0) + 1 FROM pareti", cnn)
                IDpar = cmd.ExecuteScalar
            End Using
        End If
        ' Archive records are written with ID 0 and identified by IDpar.
        Salva(cnn, "pareti", "paretiMat", 0, CInt(IDpar))
    End Sub

    ''' <summary>Elimina la riga con campo = ID e, per le pareti, i loro strati.</summary>
    Public Sub Elimina(cnn As SQLiteConnection, tabella As String, campo As String, ID As Integer)
        Using cmd As New SQLiteCommand($"DELETE FROM {tabella} WHERE {campo}=@ID", cnn)
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
            ' Layers are removed only when deleting by IDpar. The table name gets "Mat" appended
            ' (pareti becomes paretiMat), and the same command reuses the @ID parameter.
            If campo = "IDpar" Then
                cmd.CommandText = $"DELETE FROM {tabella}Mat WHERE IDpar=@ID"
                cmd.ExecuteNonQuery()
            End If
        End Using
    End Sub

#End Region
End Class
