' Models a building element (wall, floor or roof) on top of a thermal wall base class. It adds
' surface and external conditions, a sustainability record and a list of thermal bridges, and
' derives the transmittance values that are checked against limits. It also rates mould, surface
' condensation and interstitial condensation, and writes report sections with MigraDoc. The
' climate given to the constructor or to Clima feeds both CondSup and the vapour calculator mVap.
' The U, Rse, Orient and BsupE setters push derived values into CondSup, so CondSup always follows
' the wall's own state. CreaDoc finds the public Scrivi* methods by reflection, one for each entry
' of Prog.bSelRel, so renaming those methods removes their sections from the report. Apri and
' Salva load and store the extra data through either OleDb or SQLite.
Imports it.zenvozo.base
Imports System.Data.OleDb

Public Class ClsParetePan
    Inherits ClsPareteTermica
    ''' <summary>
    ''' Interstitial condensation outcome code. ScriviRiga and ScriviPress map it through {0→1, 1→3,
    ''' 2→0} to a SetComparisonResult index, so any value above 2 makes that lookup throw. Values of
    ''' 1 or more also add the accumulated-condensation table in ScriviPress. The default 2 maps to
    ''' index 0.
    ''' </summary>
    Public bCond As Byte = 2
    ''' <summary>
    ''' Thirteen elements (indices 0 to 12), indexed by month number. ScriviPress reads only indices
    ''' 1 to 12 and draws a pressure chart for a month only when its entry is exactly 1.
    ''' </summary>
    Public bGrafMese(12) As Byte
    Public bSelGrafMese As Byte
    ''' <summary>
    ''' One-based index of the wet layer. ScriviAsciug does nothing when it is 0 and otherwise reads
    ''' materiali(indBagnato - 1).
    ''' </summary>
    Public indBagnato As Byte 'indice strato bagnato
    ''' <summary>
    ''' Set only through the constructor and the Clima setter, which also rebuild CondSup's climate
    ''' and mVap so the three never disagree.
    ''' </summary>
    Dim mClima As ClsClima
    Public CondSup As ClsCondSup
    Public CondEsterne As New ClsCondEsterne
    ''' <summary>
    ''' Holds a ClsGlaserOra when the climate is a ClsClimaOra and a plain ClsGlaser otherwise. Vap
    ''' and VapOra both return this same instance.
    ''' </summary>
    Dim mVap As ClsGlaser
    Dim mNota As String = ""
    Public bRel As Boolean
    Public Sostenib As New ClsSostenib
    ''' <summary>
    ''' Each bridge adds Psi × LunghTot to the heat loss in Upt. Salva stores bridges in collection
    ''' order, numbered from 1.
    ''' </summary>
    Public Ponti As New ObjectModel.ObservableCollection(Of ClsGiunto)
    Public BIso As Boolean
    ''' <summary>
    ''' Area-weighted mean transmittance including bridges. Example: U 0.30 on 10 m² with one bridge
    ''' of Psi 0.1 over 5 m gives dU 0.5, so (0.30·10 + 0.5)/10 = 0.35. An area of 0 returns 0
    ''' instead of dividing by zero.
    ''' </summary>
    ReadOnly Property Upt As Double
        Get
            If mArea = 0 Then Return 0
            'trasmittanza parete
            Dim Uo As Double = If(CondSup.BsupE = 2 OrElse CondSup.BsupE = 3, CondSup.controTerra.U(mOrient), mU)
            'trasmittanza ponti
            Dim dU = Ponti.Sum(Function(po) po.Psi * po.LunghTot)
            Return (Uo * mArea + dU) / mArea
        End Get
    End Property
    ''' <summary>
    ''' Limit counterpart of Upt. It uses the orientation limit in place of U and counts only
    ''' bridges whose category is in categoriePonti, whose BposIso is not negative and whose PsiLim
    ''' is set. Bridges that fail any of these add nothing.
    ''' </summary>
    ReadOnly Property UptLim As Double
        Get
            If mArea = 0 Then Return 0
            'trasmittanza parete
            Dim Uo As Double = Prog.Ulim(mOrient)
            'trasmittanza ponti
            Dim dU = Ponti.Where(Function(po) categoriePonti.ContainsKey(po.Cat) AndAlso po.BposIso >= 0 AndAlso po.PsiLim.HasValue).Sum(Function(po) po.PsiLim.Value * po.LunghTot)
            Return (Uo * mArea + dU) / mArea
        End Get
    End Property
    ''' <summary>
    ''' The ground-contact model starts with one wall element, so Muri(0) already exists for
    ''' AggControterra and the Orient setter. The calculator type follows the climate type, as in
    ''' the Clima setter.
    ''' </summary>
    Sub New(cli As ClsClima)
        mClima = cli
        CondSup = New ClsCondSup(mClima)
        CondSup.controTerra.Muri.Add(New ClsElemTerra)
        mVap = If(TypeOf cli Is ClsClimaOra, New ClsGlaserOra(Me), New ClsGlaser(Me))
    End Sub
    ''' <summary>
    ''' Starts from the base copy, which must be a ClsParetePan for the narrowing assignment to
    ''' work. It then gives the copy its own clones of the surface conditions, external conditions,
    ''' sustainability data and each bridge, so later edits to the copy do not reach this instance.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim copia As ClsParetePan = MyBase.CreaCopia
        copia.Nota = mNota
        copia.bCond = bCond

        copia.BIso = BIso

        copia.CondSup = CondSup.Clone
        copia.CondEsterne = CondEsterne.Clone
        copia.Sostenib = Sostenib.Clone
        For Each po In Ponti
            copia.Ponti.Add(po.Clone)
        Next
        Return copia
    End Function
    ''' <summary>
    ''' Typed wrapper over CreaCopia, so callers get a ClsParetePan without casting.
    ''' </summary>
    Public Function Clone() As ClsParetePan
        Return CreaCopia()
    End Function
    ''' <summary>
    ''' Changing the climate also updates CondSup and replaces the vapour calculator, so results
    ''' from the old calculator are dropped.
    ''' </summary>
    Property Clima As ClsClima
        Get
            Return mClima
        End Get
        Set(cli As ClsClima)
            mClima = cli
            CondSup.Clima = cli
            mVap = If(TypeOf cli Is ClsClimaOra, New ClsGlaserOra(Me), New ClsGlaser(Me))
        End Set
    End Property
    ReadOnly Property Vap As ClsGlaser
        Get
            Return mVap
        End Get
    End Property
    ''' <summary>
    ''' Same object as Vap, seen as the hourly calculator. ScriviVapOra reads it only after checking
    ''' that Clima is a ClsClimaOra.
    ''' </summary>
    ReadOnly Property VapOra As ClsGlaserOra
        Get
            Return mVap
        End Get
    End Property
    ''' <summary>
    ''' Mould risk flag: 1 when ResMin80 is positive and the element's resistance mRes does not
    ''' exceed it, otherwise 0. Example: ResMin80 0.8 and mRes 0.6 give 1. Any ResMin80 of 0 or
    ''' below gives 0.
    ''' </summary>
    ReadOnly Property BmuffaSup As Byte
        Get
            Return Convert.ToByte(Not mRes > CondSup.ResMin80 And CondSup.ResMin80 > 0)
        End Get
    End Property
    ''' <summary>
    ''' Same test as BmuffaSup against ResMin100, giving the surface condensation flag.
    ''' </summary>
    ReadOnly Property BcondSup As Byte
        Get
            Return Convert.ToByte(Not mRes > CondSup.ResMin100 And CondSup.ResMin100 > 0)
        End Get
    End Property
    ''' <summary>
    ''' Setting Rse also refreshes CondSup.Up, the transmittance with the external surface
    ''' resistance removed.
    ''' </summary>
    Public Overrides Property Rse As Double
        Get
            Return MyBase.Rse
        End Get
        Set(val As Double)
            MyBase.Rse = val
            ' Example: U 0.5 and Rse 0.04 give 1/(2 − 0.04) ≈ 0.510.
            CondSup.Up = 1 / (1 / mU - mRse)
        End Set
    End Property
    Public Overrides Property U As Double
        Get
            Return MyBase.U
        End Get
        Set(val As Double)
            MyBase.U = val
            ' The mU > 0 guard skips the update when U is zero, since 1/mU would not be finite.
            If mU > 0 Then CondSup.Up = 1 / (1 / mU - mRse)
        End Set
    End Property
    ''' <summary>
    ''' Reference U is fixed at 0.8 for BsupE 0 with BsupI 0, or BsupE 1 with BsupI 4. And binds
    ''' tighter than Or here. Every other case uses the reference value for the orientation.
    ''' </summary>
    ReadOnly Property Urif As Double
        Get
            Return If(BsupE = 0 And BsupI = 0 Or BsupE = 1 And BsupI = 4, 0.8, Prog.Urif(Orient))
        End Get
    End Property
    ''' <summary>
    ''' Minimum-requirement limit. The same two surface pairs as Urif give 0.8. Otherwise, when BIso
    ''' is set, the orientation limit is raised by 30 %, e.g. 0.30 becomes 0.39.
    ''' </summary>
    ReadOnly Property Ulim As Double
        Get
            If BsupE = 0 And BsupI = 0 Or BsupE = 1 And BsupI = 4 Then Return 0.8
            If BIso Then
                Return Prog.Ulim(Orient) * 1.3
            Else
                Return Prog.Ulim(Orient)
            End If
        End Get
    End Property
    ReadOnly Property Udetr As Double
        Get
            Return Prog.Udetr(Orient)
        End Get
    End Property
    ''' <summary>
    ''' Design U used in all limit checks. It is the ground-contact U for BsupE 2 or 3 and the plain
    ''' U otherwise.
    ''' </summary>
    ReadOnly Property UConfr As Double
        Get
            Return If(BsupE = 2 Or BsupE = 3, CondSup.controTerra.U(Orient), U)
        End Get
    End Property
    ''' <summary>
    ''' Periodic transmittance limit: 0.18 for orientation 0, 0.1 for any positive orientation, and
    ''' 0 for negative ones.
    ''' </summary>
    ReadOnly Property Ylim As Double
        Get
            If Orient = 0 Then
                Return 0.18
            ElseIf Orient > 0 Then
                Return 0.1
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Orientation lives in CondSup. On a ground-contact element, a real change of orientation
    ''' replaces the wall, floor and suspended floor elements with new ones, so geometry built for
    ''' the old orientation is dropped. Setting the same value again keeps them.
    ''' </summary>
    Public Overrides Property Orient As Integer
        Get
            Return CondSup.Orient
        End Get
        Set(val As Integer)
            'azzera terreno
            If (CondSup.BsupE = 2 Or CondSup.BsupE = 3) And CondSup.Orient <> val Then
                With CondSup.controTerra
                    ' Adds the first wall element if the list is empty and replaces it if not, so
                    ' Muri(0) always exists afterwards.
                    If Not .Muri.Any Then
                        .Muri.Add(New ClsElemTerra)
                    Else
                        .Muri(0) = New ClsElemTerra
                    End If
                    .Pavimento = New ClsElemTerra
                    .PavSosp = New ClsElemTerra
                End With
            End If
            ' Both copies of the orientation are updated before CalcRs runs.
            mOrient = val
            CondSup.Orient = mOrient
            CalcRs()
        End Set
    End Property
    Property Nota As String
        Get
            Return mNota
        End Get
        Set(value As String)
            mNota = value
        End Set
    End Property
    Property BsupI As Byte
        Get
            Return CondSup.BsupI
        End Get
        Set(val As Byte)
            CondSup.BsupI = val
        End Set
    End Property
    ''' <summary>
    ''' Besides storing the value in CondSup, sets mBint to 1 for every BsupE except 2 and 4, then
    ''' recomputes the surface resistances.
    ''' </summary>
    Property BsupE As Byte
        Get
            Return CondSup.BsupE
        End Get
        Set(val As Byte)
            CondSup.BsupE = val
            mBint = Convert.ToByte(CondSup.BsupE <> 4 And CondSup.BsupE <> 2)
            CalcRs()
        End Set
    End Property
    ''' <summary>
    ''' Builds an Italian label from orientation and BsupE. Examples: orientation 0 with BsupE 4
    ''' gives "Copertura"; a positive orientation with BsupE 4 gives "Parete esterna"; orientation
    ''' −1 with BsupE 2 gives "Solaio controterra".
    ''' </summary>
    ReadOnly Property OrientDescr As String
        Get
            Dim Descr As String = If(mOrient = 0, If(BsupE = 4, "Copertura", "Solaio"), If(mOrient < 0, "Solaio", "Parete"))
            Dim DizBint As New Dictionary(Of Integer, String) From {
                {0, If(mOrient > 0, " interna", " interno")},
                {1, If(mOrient > 0, " interna", " interno")},
                {2, " controterra"},
                {3, " controterra"},
                {4, If(mOrient = -1, " esterno", If(mOrient > 0, " esterna", ""))}
                }
            Dim SuffissoBint As String = ""
            ' BsupE values outside the dictionary get a suffix from the orientation alone; an
            ' orientation of 0 gets none.
            If DizBint.ContainsKey(BsupE) Then
                SuffissoBint = DizBint(BsupE)
            ElseIf (mOrient = -1) Then
                SuffissoBint = " esterno"
            ElseIf mOrient > 0 Then
                SuffissoBint = " esterna"
            End If
            Return Descr & SuffissoBint
        End Get
    End Property
    ''' <summary>
    ''' CondSup can be Nothing if this runs before the constructor has assigned it, so the guard
    ''' skips the update then. Afterwards Up is refreshed and, for ground contact, the ground model
    ''' is rebuilt from this wall.
    ''' </summary>
    Public Overrides Sub CalcU()
        MyBase.CalcU()
        If CondSup IsNot Nothing Then
            CondSup.Up = 1 / (1 / mU - mRse)
            If CondSup.BsupE = 2 OrElse CondSup.BsupE = 3 Then AggControterra()
        End If
    End Sub
    ''' <summary>
    ''' BsupE 2 copies this wall into the ground-contact wall (positive orientation) or floor
    ''' (otherwise). BsupE 3 copies it into the suspended floor. Other values change nothing.
    ''' </summary>
    Private Sub AggControterra()
        If CondSup.BsupE = 2 Then
            With CondSup.controTerra
                If CondSup.Orient > 0 Then
                    ' Makes sure Muri(0) exists before it is filled.
                    If Not .Muri.Any Then .Muri.Add(New ClsElemTerra)
                    .Muri(0).FromPar(Me)
                Else
                    .Pavimento.FromPar(Me)
                End If
            End With
        End If
        If CondSup.BsupE = 3 Then CondSup.controTerra.PavSosp.FromPar(Me)
    End Sub
    ''' <summary>
    ''' Fills one summary grid row. Vap.CalcCond is run first so the condensation figures shown are
    ''' current. Column 5 shows the interstitial condensation result and column 4 the mould result,
    ''' each as the symbol, colour and font from SetComparisonResult.
    ''' </summary>
    Public Sub ScriviRiga(ByRef grd As DataGridView, index As Integer)
        Vap.CalcCond()
        With grd.Rows(index)
            .HeaderCell.Value = (index + 1).ToString
            .Cells(0).Value = Descr
            .Cells(1).Value = OrientDescr
            .Cells(2).Value = U
            .Cells(3).Value = Yie
            Dim rifbCond As New Dictionary(Of Byte, Byte) From {{0, 1}, {1, 3}, {2, 0}}
            ' An internal room (BsupI 0) next to an unheated space (BsupE 1) always shows index 2.
            ' Other cases map bCond as noted on that field.
            Dim i As Byte = If(BsupI = 0 And BsupE = 1, 2, rifbCond(bCond))
            .Cells(5).Value = SetComparisonResult(i).Item1
            .Cells(5).Style.ForeColor = SetComparisonResult(i).Item2
            .Cells(5).Style.Font = SetComparisonResult(i).Item3
            ' Index 1 when there is no mould risk (BmuffaSup 0) and 0 when there is.
            i = Convert.ToByte(BmuffaSup = 0)
            .Cells(4).Value = SetComparisonResult(i).Item1
            .Cells(4).Style.ForeColor = SetComparisonResult(i).Item2
            .Cells(4).Style.Font = SetComparisonResult(i).Item3
            grd.CurrentCell = .Cells(0)
        End With
    End Sub
    ''' <summary>
    ''' Builds the single-structure report: a shaded title table, the structure name, then one
    ''' section for each name in Prog.bSelRel, found as a public method "Scrivi" &amp; name and
    ''' called with the shared section. Names with no matching method are skipped.
    ''' </summary>
    Public Overrides Function CreaDoc() As MigraDoc.DocumentObjectModel.Document
        Dim doc As New MigraDoc.DocumentObjectModel.Document
        doc.UseCmykColor = True

        Dim sec As MigraDoc.DocumentObjectModel.Section = doc.AddSection()
        Prog.DefinisciStili(sec)

        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable
        tab.AddColumn("17cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        With tab.AddRow
            .Cells(0).AddParagraph("RELAZIONE - ANALISI SINGOLA STRUTTURA").Style = "Heading1"
        End With
        CType(New FrmRtfRep(ZenvozoGraf.colPan), Form).Text = "Relazione"
        sec.AddParagraph()
        sec.AddParagraph(String.Format("Struttura: {0}", Me.Descr)).Style = "Heading3"
        ' Sections appear in the order of Prog.bSelRel, and each one writes into the same section
        ' object.
        For Each s In Prog.bSelRel
            Dim m As Reflection.MethodInfo = Me.GetType.GetMethod("Scrivi" & s)
            If m IsNot Nothing Then m.Invoke(Me, New Object() {sec})
        Next
        Prog.DefinisciFooter(sec)
        Return doc
    End Function

    ''' <summary>
    ''' Adds a heading, then the same content as ScriviPar.
    ''' </summary>
    Public Sub ScriviDettaglioPar(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        sec.AddParagraph()
        sec.AddParagraph("Dettaglio struttura", "Heading4")
        ScriviPar(sec)
    End Sub
    ''' <summary>
    ''' The note, if any, comes first, then the base class content, then a table of winter and
    ''' summer dynamic parameters. The section ends with a page break.
    ''' </summary>
    Public Overrides Sub ScriviPar(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        If Not String.IsNullOrEmpty(Nota) Then sec.AddParagraph(Nota)
        MyBase.ScriviPar(sec)
        sec.AddParagraph("Parametri dinamici").Format.Font.Italic = True
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            .AddColumn("7.5cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .AddColumn("4.75cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Cells(1).AddParagraph("Valori invernali")
                .Cells(2).AddParagraph("Valori estivi")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Trasmittanza periodica [W/m²K]")
                .Cells(1).AddParagraph(ParInerz.Yie.ToString("0.000"))
                .Cells(2).AddParagraph(ParInerz.YieEst.ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fattore di attenuazione [-]")
                .Cells(1).AddParagraph(ParInerz.Fa.ToString("0.000"))
                .Cells(2).AddParagraph(ParInerz.FaEst.ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Sfasamento [-]")
                ' Phase shift in decimal hours shown as hours and minutes: 9.75 becomes "9h 45'".
                .Cells(1).AddParagraph(Fix(ParInerz.Phi) & "h " & (60 * (ParInerz.Phi - Fix(ParInerz.Phi))).ToString("0") & "'")
                .Cells(2).AddParagraph(Fix(ParInerz.PhiEst) & "h " & (60 * (ParInerz.PhiEst - Fix(ParInerz.PhiEst))).ToString("0") & "'")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Capacità termica periodica interna [kJ/m²K]")
                .Cells(1).AddParagraph(ParInerz.ChiInt.ToString("0.00"))
                .Cells(2).AddParagraph(ParInerz.ChiIntEst.ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Capacità termica periodica esterna [kJ/m²K]")
                .Cells(1).AddParagraph(ParInerz.ChiEst.ToString("0.00"))
                .Cells(2).AddParagraph(ParInerz.ChiEstEst.ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Ammettenza interna [W/m²K]")
                .Cells(1).AddParagraph(ParInerz.Yii.ToString("0.000"))
                .Cells(2).AddParagraph(ParInerz.YiiEst.ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Ammettenza esterna [W/m²K]")
                .Cells(1).AddParagraph(ParInerz.Yee.ToString("0.000"))
                .Cells(2).AddParagraph(ParInerz.YeeEst.ToString("0.000"))
            End With
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Transmittance checks. The first table lists irradiance, design U and, depending on
    ''' Prog.TipoInterv, Prog.AnnoLim and Prog.Bdetr, the reference, limit, bridge and tax-deduction
    ''' checks. The second table covers periodic transmittance and surface mass. A third table lists
    ''' the bridges if there are any. t is a purple marker built from comparison index 2 and cloned
    ''' into the second table.
    ''' </summary>
    Public Sub ScriviUlim(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim t As New MigraDoc.DocumentObjectModel.FormattedText
        t.AddFormattedText(SetComparisonResult(2).Item1, New MigraDoc.DocumentObjectModel.Font(SetComparisonResult(2).Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Colors.Purple})
        sec.AddParagraph("Verifiche trasmittanze", "Heading4")
        sec.AddParagraph().AddFormattedText("Trasmittanza termica stazionaria", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            .AddColumn("12.25cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .AddRow()
            .Item(0, 0).AddParagraph("Irradianza max nella località [W/m²]")
            ' The location's irradiance is shown against the fixed threshold 290; the same
            ' threshold later decides whether the periodic limit is checked.
            .Item(0, 1).AddParagraph(String.Format("{0} {1} 290", Prog.Clima.Ims.ToString("0.0"), If(Prog.Clima.Ims < 290, "<", "≥")))
            .AddRow()
            .Item(1, 0).AddParagraph("Trasmittanza di progetto [W/m²K]")
            .Item(1, 1).AddParagraph(UConfr.ToString("0.000"))
            ' Rows 2 and 3 are added together and filled below. TipoInterv below 3 compares with
            ' the reference building; 3 or 4 checks the minimum-requirement limit.
            If Prog.TipoInterv < 5 Then
                .AddRow() : .AddRow()
                If Prog.TipoInterv < 3 Then
                    .Item(2, 0).AddParagraph("Trasmittanza di riferimento [W/m²K]")
                    .Item(2, 1).AddParagraph(Urif.ToString("0.00"))
                    Dim t2 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(2)
                    .Item(3, 0).AddParagraph("Confronto con edificio di riferimento")
                    .Item(3, 1).AddParagraph.AddFormattedText(t2.Item1, New MigraDoc.DocumentObjectModel.Font(t2.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t2.Item2.R, t2.Item2.G, t2.Item2.B)})
                Else
                    .Item(2, 0).AddParagraph("Trasmittanza limite requisiti minimi [W/m²K]")
                    .Item(2, 1).AddParagraph(Ulim.ToString("0.00"))
                    ' Convert.ToByte(True) is 1, so a passing check (UConfr ≤ Ulim) selects index
                    ' 1 and a failing one index 0.
                    Dim t2 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(UConfr <= Ulim))
                    Dim par As MigraDoc.DocumentObjectModel.Paragraph = .Item(3, 1).AddParagraph
                    par.AddFormattedText(t2.Item1, New MigraDoc.DocumentObjectModel.Font(t2.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t2.Item2.R, t2.Item2.G, t2.Item2.B)})
                    ' AnnoLim 3 with TipoInterv 3 adds rows 4 to 6, comparing Upt with UptLim.
                    If Prog.AnnoLim = 3 Then
                        If Prog.TipoInterv = 3 Then
                            .Item(3, 0).AddParagraph("Verifica limite trasmittanza sezione corrente")
                            .AddRow() : .AddRow() : .AddRow()
                            .Item(4, 0).AddParagraph("Trasmittanza di progetto con ponti termici [W/m²K]")
                            .Item(4, 1).AddParagraph(Me.Upt.ToString("0.000"))
                            .Item(5, 0).AddParagraph("Trasmittanza limite con ponti termici [W/m²K]")
                            .Item(5, 1).AddParagraph(Me.UptLim.ToString("0.000"))
                            Dim t3 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(Me.Upt <= Me.UptLim))
                            .Item(6, 0).AddParagraph("Verifica limite trasmittanza con ponti termici")
                            .Item(6, 1).AddParagraph.AddFormattedText(t3.Item1, New MigraDoc.DocumentObjectModel.Font(t3.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t3.Item2.R, t3.Item2.G, t3.Item2.B)})
                        Else
                            .Item(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi)")
                        End If
                    Else
                        ' Otherwise the check on row 3 is marked as made without bridges, and an
                        ' orange marker (comparison index 4) follows the result in the same
                        ' paragraph.
                        .Item(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi), senza ponti termici")
                        Dim t3 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(4)
                        par.AddFormattedText(t3.Item1, New MigraDoc.DocumentObjectModel.Font(t3.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Colors.Orange})
                    End If
                End If
                ' The deduction rows are placed using Rows.Count, so they land after whatever rows
                ' the branches above created.
                If Prog.Bdetr Then
                    Dim inr As Integer = .Rows.Count
                    .AddRow()
                    .AddRow()
                    .Item(inr, 0).AddParagraph("Trasmittanza limite per accedere alle detrazioni [W/m²K]")
                    .Item(inr + 1, 0).AddParagraph("Verifica limite trasmittanza (detrazioni)")
                    .Item(inr, 1).AddParagraph(Udetr.ToString("0.00"))
                    Dim t2 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(UConfr <= Udetr))
                    .Item(inr + 1, 1).AddParagraph.AddFormattedText(t2.Item1, New MigraDoc.DocumentObjectModel.Font(t2.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t2.Item2.R, t2.Item2.G, t2.Item2.B)})
                End If
            End If
        End With
        sec.AddParagraph()
        sec.AddParagraph().AddFormattedText("Trasmittanza termica periodica e verifiche inerziali", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            .AddColumn("12.25cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .AddRow()
            .Item(0, 0).AddParagraph("Trasmittanza periodica di progetto [W/m²K]")
            .Item(0, 1).AddParagraph(Me.Yie.ToString("0.000"))

            ' The periodic limit is checked only when irradiance is at least 290 and TipoInterv is
            ' 0 or 2. Otherwise only the surface mass is listed.
            If Prog.Clima.Ims >= 290 AndAlso (Prog.TipoInterv = 0 OrElse Prog.TipoInterv = 2) Then
                .AddRow()
                .Item(1, 0).AddParagraph("Trasmittanza periodica limite requisiti minimi [W/m²K]")
                .Item(1, 1).AddParagraph(Ylim.ToString("0.000"))
                .AddRow()
                .Item(2, 0).AddParagraph("Verifica limite trasmittanza periodica (requisiti minimi)")
                ' Strict comparison: Yie equal to Ylim fails.
                Dim t2 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(Yie < Ylim))
                Dim par As MigraDoc.DocumentObjectModel.Paragraph = .Item(2, 1).AddParagraph
                par.AddFormattedText(t2.Item1, New MigraDoc.DocumentObjectModel.Font(t2.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t2.Item2.R, t2.Item2.G, t2.Item2.B)})
                ' For walls with a positive orientation and BsupE 4, surface mass above 230 is an
                ' alternative to the Yie check. The purple marker goes on whichever check failed
                ' while the other passed. Example: mass 250 with Yie 0.12 ≥ 0.1 marks the Yie
                ' result.
                If Orient > 0 AndAlso BsupE = 4 Then
                    If Me.MassaSupInt > 230.0 AndAlso Me.Yie >= Ylim Then
                        par.Add(t.Clone)
                    End If
                    .AddRow()
                    .Item(3, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                    .Item(3, 1).AddParagraph(Me.MassaSupInt.ToString("0.0"))
                    .AddRow()
                    .Item(4, 0).AddParagraph("Massa superficiale limite requisiti minimi [kg/m²]")
                    .Item(4, 1).AddParagraph("230")
                    .AddRow()
                    .Item(5, 0).AddParagraph("Verifica limite massa superficiale (requisiti minimi)")
                    Dim t3 As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(Me.MassaSupInt > 230.0))
                    Dim par2 As MigraDoc.DocumentObjectModel.Paragraph = .Item(5, 1).AddParagraph
                    par2.AddFormattedText(t3.Item1, New MigraDoc.DocumentObjectModel.Font(t3.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t3.Item2.R, t3.Item2.G, t3.Item2.B)})
                    If Me.MassaSupInt <= 230.0 AndAlso Me.Yie < Ylim Then
                        par2.Add(t.Clone)
                    End If
                Else
                    ' Any other non-zero orientation always gets the marker on the Yie result. The
                    ' mass row is then appended at the current end of the table.
                    If Orient <> 0 Then par.Add(t.Clone)
                    .AddRow()
                    .Item(.Rows.Count - 1, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                    .Item(.Rows.Count - 1, 1).AddParagraph(Me.MassaSupInt.ToString("0.0"))
                End If
            Else
                .AddRow()
                .Item(1, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                .Item(1, 1).AddParagraph(Me.MassaSupInt.ToString("0.0"))
            End If
        End With
        sec.AddParagraph()
        If Ponti.Any Then
            sec.AddParagraph().AddFormattedText("Trasmittanza media con ponti termici", MigraDoc.DocumentObjectModel.TextFormat.Italic)
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                .AddColumn("0.75cm")
                .Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
                .Columns(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                .AddColumn("4.05cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
                .AddColumn("3.9cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
                .AddColumn("1.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
                .AddColumn("2.8cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
                .AddColumn("1.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
                .AddColumn("1.25cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
                .AddColumn("1.25cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
                With .AddRow
                    .Shading.Color = ZenvozoRtfRep.lightGray
                    .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                    .Cells(1).AddParagraph("Descrizione")
                    .Cells(2).AddParagraph("Tipo")
                    With .Cells(3).AddParagraph
                        .AddFormattedText("y", "sym")
                        .AddFormattedText("e", "ped")
                        .AddText(String.Format("{0}[W/mK]", vbCrLf))
                    End With
                    .Cells(4).AddParagraph("Posizione dell'isolante").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                    With .Cells(5).AddParagraph
                        .AddFormattedText("y", "sym")
                        .AddFormattedText("tab", "ped")
                        .AddText(String.Format("{0}[W/mK]", vbCrLf))
                    End With
                    .Cells(6).AddParagraph(String.Format("L{0}[m]", vbCrLf))
                    With .Cells(7).AddParagraph("%")
                        .AddFormattedText("F", "sym")
                        .AddFormattedText("PT", "ped")
                        .AddText(String.Format("{0}[%]", vbCrLf))
                    End With
                End With
                Dim i As Integer = 0
                For Each po In Ponti
                    i += 1
                    With .AddRow
                        .Cells(0).AddParagraph(i.ToString)
                        .Cells(1).AddParagraph(po.Descr)
                        .Cells(2).AddParagraph(po.Tipo)
                        .Cells(3).AddParagraph(po.Psi.ToString("0.000"))
                        .Cells(4).AddParagraph(po.BposIsoDescr)
                        ' A bridge without a limit Psi shows 0.000.
                        .Cells(5).AddParagraph(po.PsiLim.GetValueOrDefault.ToString("0.000"))
                        .Cells(6).AddParagraph(po.Lungh0.ToString("0.0"))
                        .Cells(7).AddParagraph(po.Perc0.ToString("0"))
                    End With
                Next
            End With
        End If
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Surface hygrothermal checks. A monthly table of external and internal temperature, pressure
    ''' and relative humidity is followed by a monthly table of minimum surface temperatures and
    ''' temperature factors for the 80 % and 100 % cases, then a summary with critical month,
    ''' factor, minimum resistance and pass or fail. Column headers come from the "legenda" table's
    ''' default view.
    ''' </summary>
    Public Sub ScriviMuffa(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim DataRow As Integer
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row
        Dim t As Tuple(Of Char, Color, Drawing.Font)
        Dim View As DataView = ZenvozoIO.dsZenvozo.Tables("legenda").DefaultView
        ' Headers read View(0) to View(5) in ID order, so IDs 1 to 6 must give six rows.
        View.RowFilter = "ID>0 AND ID<7"
        View.Sort = "ID asc"

        sec.AddParagraph("Verifiche igrotermiche superficiali", "Heading4")
        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        tab.AddColumn("3.5cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i = 1 To 6
            tab.AddColumn("2.25cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        Next
        r = tab.AddRow()
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        For i = 1 To 6
            With r.Cells(i).AddParagraph
                .AddFormattedText(View(i - 1)("Simbolo").ToString, New MigraDoc.DocumentObjectModel.Font(View(i - 1)("Font").ToString))
                .AddFormattedText(View(i - 1)("Pedice").ToString, "ped")
                .AddText(String.Format("{0}[{1}]", vbCrLf, View(i - 1)("Unità di misura").ToString))
            End With
        Next
        For i = 1 To 12
            r = tab.AddRow()
            r.Cells(0).AddParagraph(ZenvozoUtil.Mese(i))
            r.Cells(1).AddParagraph(CondSup.Te(i).ToString("0.0"))
            r.Cells(2).AddParagraph(CondSup.Pe(i).ToString("0"))
            ' Humidity is stored as a fraction and printed as a percentage, e.g. 0.65 becomes
            ' 65.0.
            r.Cells(3).AddParagraph((100 * CondSup.URe(i)).ToString("0.0"))
            r.Cells(4).AddParagraph(CondSup.Ti(i).ToString("0.0"))
            r.Cells(5).AddParagraph(CondSup.Pi(i).ToString("0"))
            r.Cells(6).AddParagraph((100 * CondSup.URi(i)).ToString("0.0"))
        Next
        sec.AddParagraph(String.Format("Ambiente interno: {0}", TipoAmbDescr(BsupI)))
        sec.AddParagraph(String.Format("Ambiente esterno: {0}", TipoAmbDescr(BsupE)))
        If BsupE = 1 Then
            sec.AddParagraph(vbTab & ZenvozoStringhe.TipoAmbNrisc(CondSup.TipoAmbNrisc))
            With sec.AddParagraph(vbTab + "b")
                .AddFormattedText("tr", "ped")
                .AddText(String.Format(" = {0}", CondSup.Btr))
            End With
        End If

        sec.AddParagraph()
        ' The filter is replaced with IDs 8 to 11 for the second table's headers.
        View.RowFilter = "ID>7 And ID<12"
        View.Sort = "ID asc"
        sec.AddParagraph("Verifica del rischio di formazione di muffa superficiale e di condensa superficiale", "Heading4")
        sec.AddParagraph("Fattore di temperatura").Format.Font.Italic = True
        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        tab.AddColumn("3.5cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i = 1 To 4
            tab.AddColumn("3.375cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        Next
        r = tab.AddRow()
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        r.Cells(1).AddParagraph(String.Format("Rischio{0}formazione muffa", vbCrLf))
        r.Cells(1).MergeRight = 1
        r.Cells(3).AddParagraph(String.Format("Rischio{0}condensa superficiale", vbCrLf))
        r.Cells(3).MergeRight = 1

        r = tab.AddRow()
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        DataRow = 1
        ' The legend order {1,3,2,4} places the first and third legend rows under the mould
        ' columns and the second and fourth under the condensation columns.
        For Each i As Integer In {1, 3, 2, 4}
            With r.Cells(DataRow).AddParagraph
                .AddFormattedText(View(i - 1)("Simbolo").ToString, New MigraDoc.DocumentObjectModel.Font(View(i - 1)("Font").ToString))
                .AddFormattedText(View(i - 1)("Pedice").ToString, "ped")
                .AddText(String.Format("{0}[{1}]", vbCrLf, View(i - 1)("Unità di misura").ToString))
            End With
            DataRow += 1
        Next
        For i = 1 To 12
            r = tab.AddRow()
            r.Cells(0).AddParagraph(ZenvozoUtil.Mese(i))
            ' The critical month for each check is shaded light yellow in that check's two
            ' columns.
            If i = CondSup.IndMese80 Then
                r.Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightYellow
                r.Cells(2).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightYellow
            End If
            If i = CondSup.IndMese100 Then
                r.Cells(3).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightYellow
                r.Cells(4).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightYellow
            End If
            r.Cells(1).AddParagraph(CondSup.TsupMin80(i).ToString("0.0"))
            ' Factors beyond ±1000 print as "-". Factors of 1 or more get an asterisk.
            If CondSup.FattTemp80(i) > -1000 And CondSup.FattTemp80(i) < 1000 Then
                With r.Cells(2).AddParagraph(CondSup.FattTemp80(i).ToString("0.000"))
                    If CondSup.FattTemp80(i) >= 1 Then .AddText("*")
                End With
            Else
                r.Cells(2).AddParagraph("-")
            End If
            r.Cells(3).AddParagraph(CondSup.TsupMin100(i).ToString("0.0"))
            If CondSup.FattTemp100(i) > -1000 And CondSup.FattTemp100(i) < 1000 Then
                With r.Cells(4).AddParagraph(CondSup.FattTemp100(i).ToString("0.000"))
                    If CondSup.FattTemp100(i) >= 1 Then .AddText("*")
                End With
            Else
                r.Cells(4).AddParagraph("-")
            End If
        Next

        sec.AddParagraph()
        tab = sec.AddTable
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        tab.AddColumn("8cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i = 1 To 2
            tab.AddColumn("4.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Next
        r = tab.AddRow()
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Cells(1).AddParagraph(String.Format("Rischio{0}formazione muffa", vbCrLf))
        r.Cells(2).AddParagraph(String.Format("Rischio{0}condensa superficiale", vbCrLf))

        r = tab.AddRow()
        r.Cells(0).AddParagraph("Mese critico")
        r.Cells(1).AddParagraph(ZenvozoUtil.Mese(CondSup.IndMese80))
        r.Cells(2).AddParagraph(ZenvozoUtil.Mese(CondSup.IndMese100))

        r = tab.AddRow()
        r.Cells(0).AddParagraph("Fattore di temperatura")
        ' A critical month of 0 or below means there is no factor to report, shown as "---".
        r.Cells(1).AddParagraph(If(CondSup.IndMese80 <= 0, "---", CondSup.FrsiMax80.ToString("0.000")))
        r.Cells(2).AddParagraph(If(CondSup.IndMese100 <= 0, "---", CondSup.FrsiMax100.ToString("0.000")))

        r = tab.AddRow()
        r.Cells(0).AddParagraph("Resistenza minima accettabile [m²K/W]")
        ' A negative minimum resistance, or a critical month of 0, is shown as "---".
        r.Cells(1).AddParagraph(If(CondSup.ResMin80 < 0 Or CondSup.IndMese80 = 0, "---", CondSup.ResMin80.ToString("0.000")))
        r.Cells(2).AddParagraph(If(CondSup.ResMin100 < 0 Or CondSup.IndMese100 = 0, "---", CondSup.ResMin100.ToString("0.000")))

        r = tab.AddRow()
        r.Cells(0).AddParagraph("Verifica limite")
        t = SetComparisonResult(Convert.ToByte(BmuffaSup = 0))
        With r.Cells(1).AddParagraph
            .AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
        End With
        t = SetComparisonResult(Convert.ToByte(BcondSup = 0))
        With r.Cells(2).AddParagraph
            .AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
            ' For an internal room next to an unheated space, comparison index 2 is appended to
            ' the condensation result, as in ScriviRiga.
            If BsupI = 0 And BsupE = 1 Then
                t = SetComparisonResult(2)
                .AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
            End If
        End With
        r = tab.AddRow()
        r.Cells(0).AddParagraph("Resistenza termica dell'elemento [m²K/W]")
        r.Cells(1).MergeRight = 1
        ' Element resistance is shown as 1/U, so U must be non-zero here.
        r.Cells(1).AddParagraph((1 / U).ToString("0.000"))
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Interstitial condensation section, skipped for BsupE 1 with BsupI 0. Vap.CalcCond runs
    ''' first, then one pressure chart for each selected month, then the overall result. When bCond
    ''' is 1 or more, the accumulated-condensation table and chart follow.
    ''' </summary>
    Public Sub ScriviPress(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        If BsupE = 1 And BsupI = 0 Then Exit Sub
        Vap.CalcCond()
        sec.AddParagraph("Verifica condensa interstiziale", "Heading4")
        sec.AddParagraph()
        ' Months are listed from October to September, so charts follow that order instead of
        ' January to December.
        Dim mAss() As Integer = {10, 11, 12, 1, 2, 3, 4, 5, 6, 7, 8, 9}
        For Each m In mAss
            If bGrafMese(m) <> 1 Then Continue For
            Dim c As New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 500, .Height = 250}
            Vap.DisegnaPress(c, m)
            sec.AddParagraph(UCase(ZenvozoUtil.Mese(m))).AddLineBreak()
            ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.LastParagraph, 10, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
            sec.LastParagraph.Format.Font.Bold = True
            sec.AddParagraph()
        Next
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("7cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Cells(1).AddParagraph("Rischio condensa interstiziale")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Verifica limite")
                Dim rifbCond As New Dictionary(Of Byte, Integer) From {{0, 1}, {1, 3}, {2, 0}}
                ' Same outcome mapping as ScriviRiga, so the grid and the report agree.
                Dim t As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(If(BsupI = 0 And BsupE = 1, 2, rifbCond(bCond)))
                .Cells(1).AddParagraph.AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
            End With
            If bCond >= 1 Then
                sec.AddParagraph()
                sec.AddParagraph("Calcolo della condensa accumulata").Format.Font.Italic = True
                With sec.AddTable
                    .Borders.Width = 1
                    .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                    .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
                    .AddColumn("3.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                    .AddColumn("3.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

                    With .AddRow
                        .Cells(0).AddParagraph("Quantità massima raggiunta [g/m²]")
                        ' MaMax and MaLim are multiplied by 1000 for display, e.g. 0.05 becomes 50
                        ' g/m².
                        .Cells(1).AddParagraph((Vap.MaMax * 1000).ToString("0"))
                        .Cells(2).AddParagraph("-")
                    End With
                    With .AddRow
                        .Cells(0).AddParagraph("Quantità ammissibile secondo UNI EN ISO 13788 [g/m²]")
                        .Cells(1).AddParagraph((MaLim * 1000).ToString)
                        ' Strict comparison: accumulation equal to the allowed amount fails.
                        Dim t As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(Vap.MaMax < MaLim))
                        .Cells(2).AddParagraph.AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
                    End With
                    With .AddRow
                        .Cells(0).AddParagraph("Evaporazione entro 12 mesi della condensa accumulata")
                        .Cells(1).AddParagraph("-")
                        Dim t As Tuple(Of Char, Color, Drawing.Font) = SetComparisonResult(Convert.ToByte(Vap.MaAnno))
                        .Cells(2).AddParagraph.AddFormattedText(t.Item1, New MigraDoc.DocumentObjectModel.Font(t.Item3.OriginalFontName) With {.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(t.Item2.R, t.Item2.G, t.Item2.B)})
                    End With
                End With

                sec.AddParagraph()
                Dim c2 As New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 600, .Height = 250}
                Vap.DisegnaCond(c2)
                ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c2), sec.AddParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
                sec.AddParagraph()
            End If
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Hourly condensation section, produced only with an hourly climate and not for BsupE 1 with
    ''' BsupI 0. After VapOra.CalcCondAnno, it draws the external surface (index 1), each interface
    ''' where condensation occurs, and the internal surface (index interfacce.Count), each on its
    ''' own page.
    ''' </summary>
    Public Sub ScriviVapOra(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        If (BsupE = 1 And BsupI = 0) OrElse TypeOf Clima IsNot ClsClimaOra Then Exit Sub
        sec.AddParagraph()
        sec.AddParagraph("Verifica condensa interstiziale oraria", "Heading4")
        VapOra.CalcCondAnno()
        sec.AddParagraph()
        sec.AddParagraph("Superficie esterna").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

        Dim c As New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
        VapOra.DisegnaVapOra(c, 1, 0, 0)
        ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.LastParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
        sec.LastParagraph.Format.Font.Italic = True
        sec.AddPageBreak()

        ' Indices 2 to Count − 1 are the inner interfaces, tested through interfacce(i − 1) and
        ' labelled i − 1. Example: with Count 5, charts 2, 3 and 4 are labelled "Interfaccia 1" to
        ' "Interfaccia 3".
        For i = 2 To VapOra.interfacce.Count - 1
            If VapOra.interfacce(i - 1).bCond Then
                sec.AddParagraph("Interfaccia " & i - 1).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                c = New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
                VapOra.DisegnaVapOra(c, i, 0, 0)
                ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.LastParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
                sec.LastParagraph.Format.Font.Italic = True
                sec.AddPageBreak()
            End If
        Next
        sec.AddParagraph("Superficie interna").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        c = New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
        VapOra.DisegnaVapOra(c, VapOra.interfacce.Count, 0, 0)
        ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.LastParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
        sec.LastParagraph.Format.Font.Italic = True
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Phase shift and attenuation from the external surface temperature, produced only when BsupE
    ''' is at least 4 and the climate is hourly. ClsTempEst takes this wall and supplies the values,
    ''' the energy total and a full-year chart.
    ''' </summary>
    Public Sub ScriviTempest(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        If BsupE < 4 OrElse Not TypeOf Clima Is ClsClimaOra Then Exit Sub

        Dim tmp As New ClsTempEst(Me)
        sec.AddParagraph("Sfasamento e attenuazione", "Heading4")

        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("7cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

            With .AddRow
                .Cells(0).AddParagraph("Fattore di attenuazione")
                .Cells(1).AddParagraph(tmp.Fa.ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Sfasamento")
                .Cells(1).AddParagraph(Fix(tmp.Phi).ToString("0") & "h " & (60 * (tmp.Phi - Fix(tmp.Phi))).ToString("0") & "'")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Orientamento")
                .Cells(1).AddParagraph(ZenvozoStringhe.Sorient(tmp.Orient, 0))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Colore")
                ' A colour with no manufacturer prints as RGB values; otherwise as manufacturer
                ' and name. The cell is shaded in the colour itself.
                .Cells(1).AddParagraph(If(SupEst.azienda = "", String.Format("RGB {0},{1},{2}", SupEst.Colore.R, SupEst.Colore.G, SupEst.Colore.B), String.Format("{0} - {1}", SupEst.azienda, SupEst.nome)))
                .Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(SupEst.Colore.R, SupEst.Colore.G, SupEst.Colore.B)
                ' The channels are summed as Integer so the total, up to 765, does not overflow a
                ' Byte. Below 383 (about half) the background counts as dark and the text turns
                ' white.
                .Cells(1).Format.Font.Color = If(CInt(SupEst.Colore.R) + SupEst.Colore.G + SupEst.Colore.B < 383, MigraDoc.DocumentObjectModel.Colors.White, MigraDoc.DocumentObjectModel.Colors.Black)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fattore di assorbimento solare")
                .Cells(1).AddParagraph(SupEst.AlphaEq.ToString)
            End With
            With .AddRow
                .Cells(0).AddParagraph("Energia totale [kWh/m²]")
                ' Energy is shown with one decimal when BclimaAnno is 1 and three otherwise.
                .Cells(1).AddParagraph(If(tmp.BclimaAnno = 1, tmp.Qtot.ToString("0.0"), tmp.Qtot.ToString("0.000")))
            End With
        End With
        sec.AddParagraph()
        Dim c As New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 800, .Height = 500}
        tmp.Disegna(c, New Date(2015, 1, 1), New Date(2015, 12, 31))
        ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.AddParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Drying-time section, only when a wet layer is chosen. Vap.CalcTempoAsciug runs first. Then
    ''' the layer, the number of months and the drying chart follow.
    ''' </summary>
    Public Sub ScriviAsciug(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        If indBagnato <= 0 Then Exit Sub
        Vap.CalcTempoAsciug()
        sec.AddParagraph("Verifica del tempo di asciugatura", "Heading4")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            .AddColumn("6cm").Shading.Color = ZenvozoRtfRep.lightGray
            .Columns(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
            .AddColumn("11cm")

            With .AddRow
                .Cells(0).AddParagraph("Strato considerato bagnato")
                .Cells(0).AddParagraph("(si ipotizza umidità pari a 1 kg/m²)")
                .Cells(1).AddParagraph(String.Format("{0} - {1}", indBagnato, materiali(indBagnato - 1).Descr))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Risultato")
                ' NrMesi 0 is reported as drying time longer than ten years.
                .Cells(1).AddParagraph(If(Vap.NrMesi = 0, "Tempo di asciugatura maggiore di 10 anni", String.Format("Tempo di asciugatura: {0} mesi", Vap.NrMesi)))
            End With

        End With
        sec.AddParagraph()
        Dim c As New Windows.Forms.DataVisualization.Charting.Chart With {.Width = 600, .Height = 400}
        Vap.DisegnaAsciug(c)
        ZenvozoRtfRep.AddImageToParagraph(ZenvozoRtfRep.ChartToImage(c), sec.AddParagraph, 17, MigraDoc.DocumentObjectModel.ParagraphAlignment.Center)
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    ''' <summary>
    ''' Loads the base data with an empty category, then the surface conditions, external
    ''' conditions, sustainability data and bridges for IDpar. CondSup.Orient is reset from the
    ''' mOrient the base class loaded, so the two agree after opening.
    ''' </summary>
    Public Overrides Sub Apri(cnn As OleDbConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        MyBase.Apri(cnn, tabella, tabMat, ID, IDpar, "")
        CondSup.Apri(cnn, IDpar)
        CondSup.Orient = mOrient
        CondEsterne.Apri(cnn, IDpar)
        Sostenib.Apri(cnn, IDpar)
        Using cmd As New OleDbCommand(String.Format("SELECT * FROM ponti WHERE IDpar={0} ORDER BY ID", IDpar), cnn)
            Try
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    ' Bridges are added in ID order, which is also the order Salva numbers them.
                    While dr.Read
                        Dim Ponte As New ClsGiunto
                        Ponte.Apri(cnn, dr("ID"), 0, "ponti", IDpar)
                        Ponti.Add(Ponte)
                    End While
                End Using
            Catch
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Reads the extra columns only when the reader has them, so rows from tables without bCondInt,
    ''' nota or bIso keep the current values.
    ''' </summary>
    Public Overrides Sub Apri(ByVal DR As IDataReader)
        MyBase.Apri(DR)
        Dim fieldNames As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet

        If fieldNames.Contains("bCondInt") Then bCond = DR("bCondInt")
        If fieldNames.Contains("nota") Then Me.Nota = DR("nota").ToString
        If fieldNames.Contains("bIso") Then
            BIso = Convert.ToBoolean(DR("bIso"))
        End If
    End Sub
    ''' <summary>
    ''' SQLite loading reads only the surface and external conditions after the base data.
    ''' Orientation is synchronised as in the OleDb overload.
    ''' </summary>
    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        MyBase.Apri(cnn, tabella, tabMat, ID, IDpar, "")
        CondSup.Apri(cnn, IDpar)
        CondSup.Orient = mOrient
        CondEsterne.Apri(cnn, IDpar)
    End Sub
    ''' <summary>
    ''' Saves the base data, updates the three extra columns, then saves the surface and external
    ''' conditions, the sustainability data when GWP is positive, and each bridge numbered from 1.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Dim sql As String = String.Format("UPDATE {0} SET bCondInt=@bCondInt, nota=@nota, bIso=@bIso WHERE ID=@ID AND IDpar=@IDpar", tabella)
        Using cmd As New OleDbCommand(sql, cnn)
            ' OleDb binds parameters by position, so this order must match the placeholders in the
            ' SQL text.
            With cmd.Parameters
                .AddWithValue("@bCondInt", bCond)
                .AddWithValue("@nota", Nota)
                .AddWithValue("@bIso", BIso)
                .AddWithValue("@ID", ID)
                .AddWithValue("@IDpar", IDpar)
            End With
            cmd.ExecuteNonQuery()
        End Using
        CondSup.Salva(cnn, IDpar)
        CondEsterne.Salva(cnn, IDpar)
        If Sostenib.GWP > 0 Then Sostenib.Salva(cnn, IDpar)

        Dim rif As Integer = 0
        For Each po In Ponti
            rif += 1
            po.Salva(cnn, rif, 0, "ponti", IDpar)
        Next
    End Sub
    ''' <summary>
    ''' SQLite save. For bCondInt and nota, a failed update is taken as a missing column: the column
    ''' is added with ALTER TABLE and the update retried. An error from that retry on bCondInt is
    ''' shown in a message box.
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLite.SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)

        Dim sql As String
        Dim cmd As New SQLite.SQLiteCommand("", cnn)
        Try
            sql = String.Format("UPDATE {0} SET bCondInt={1} WHERE ID={2} AND IDpar={3}", tabella, bCond, ID, IDpar)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch
            Try
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD bCondInt TINYINT DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Try
        Try
            sql = String.Format("UPDATE {0} SET nota=@nota WHERE ID={1} AND IDpar={2}", tabella, ID, IDpar)
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' A Nothing note is stored as an empty string.
            cmd.Parameters.AddWithValue("@nota", If(Nota, ""))
            cmd.ExecuteNonQuery()
        Catch
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD nota VARCHAR(255)", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@nota", If(Nota, ""))
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try
        ' The shared command is disposed before the grouped statement below, which uses its own
        ' command.
        cmd.Dispose()
        ' Insulation flag and the conditions that Apri reads back; rows of an overwritten structure are replaced.
        Using cmdCond = Comando(cnn, $"UPDATE {tabella} SET bIso=@bIso WHERE ID=@ID AND IDpar=@IDpar; DELETE FROM condSup WHERE IDpar=@IDpar; " &
                                "DELETE FROM condEsterne WHERE IDpar=@IDpar; DELETE FROM condEstMis WHERE IDpar=@IDpar", BIso, ID, IDpar)
            ' The deletes must run before the two Salva calls so they do not remove the rows those
            ' calls write.
            cmdCond.ExecuteNonQuery()
        End Using
        CondSup.Salva(cnn, IDpar)
        CondEsterne.Salva(cnn, IDpar)
    End Sub
End Class
