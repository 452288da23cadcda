' Models a wall, floor or roof element for thermal and moisture checks. It extends
' ClsPareteTermica with surface conditions (CondSup), external conditions, sustainability data and
' a list of thermal-bridge joints. Setting Clima chooses the vapour-diffusion calculator kept in
' mVap, and the U, Rse, Orient and BsupE setters together with CalcU keep CondSup in step with the
' element's own values. Derived properties combine U, area, joints and project limits from Prog
' into the figures that the report compares. CreaDoc builds a MigraDoc document by calling,
' through reflection, one Scrivi method for each name in Prog.bSelRel, and each of these methods
' appends to the same section. Apri and Salva load and store the element and its related rows over
' either an OleDb or a SQLite connection.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Data.SQLite
Imports it.zenvozo.base

Public Class ClsParetePan
    Inherits ClsPareteTermica

    ''' <summary>
    ''' Selects the entry that BverCondSup returns, so it is expected to be 0, 1 or 2, the only keys
    ''' in that map. The default of 2 maps to 0, and ScriviPress prints the accumulated-condensation
    ''' detail only when it is at least 1.
    ''' </summary>
    Public bCond As Byte = 2
    ''' <summary>
    ''' Declared with upper bound 12, so it has indices 0 to 12. ScriviPress indexes it by month
    ''' number 1 to 12 and never reads index 0. A month's chart is drawn only when its entry equals
    ''' Verifica.OK.
    ''' </summary>
    Public bGrafMese(12) As Byte
    Public bSelGrafMese As Byte
    ''' <summary>
    ''' Holds a 1-based layer number. Zero skips the drying-time section, and ScriviAsciug reads
    ''' materiali(indBagnato - 1).
    ''' </summary>
    Public indBagnato As Byte
    Public CondSup As ClsCondSup
    Public CondEsterne As New ClsCondEsterne
    Private mVap As ClsGlaser
    Private mNota As String = ""
    Public bRel As Boolean
    Public Sostenib As New ClsSostenib
    ''' <summary>
    ''' The joints feed Upt, UptLim and the bridge table in ScriviUlim. Their list order sets the
    ''' row numbers in the report and the position values that Salva passes.
    ''' </summary>
    Public Ponti As New ObjectModel.ObservableCollection(Of ClsGiunto)
    ''' <summary>
    ''' When set, Ulim multiplies the project limit by 1.3. It has no effect when BdivInt is true,
    ''' because the limit is then fixed at 0.8.
    ''' </summary>
    Public BIso As Boolean


    ''' <summary>
    ''' Stays Nothing until the Clima setter runs. While it is Nothing, the Clima getter falls back
    ''' to Prog.Clima.
    ''' </summary>
    Private mClima As ClsClima
    Public Sub New()
        ' Passes the value Prog.Clima has at this moment. A later replacement of Prog.Clima is
        ' followed only if that value was Nothing.
        Me.New(Prog.Clima)
    End Sub
    Public Sub New(cli As ClsClima)
        CondSup = New ClsCondSup
        ' Seeds one ground-wall element, so that Muri(0) exists before AggiornaControterra or the
        ' Orient setter reads or replaces it.
        CondSup.controTerra.Muri.Add(New ClsElemTerra)
        ' Runs after CondSup exists, because the setter builds the condensation calculator with a
        ' reference to this element.
        Clima = cli
    End Sub
    ''' <summary>
    ''' The climate given at construction or set later, else the project's. Setting it also picks
    ''' the condensation calculator: the hourly one (VapOra) for a ClsClimaOra, the monthly one
    ''' otherwise.
    ''' </summary>
    Public Property Clima As ClsClima
        Get
            Return If(mClima, Prog.Clima)
        End Get
        Set(cli As ClsClima)
            mClima = cli
            ' The test reads the Clima getter, not cli. A Nothing argument therefore picks the
            ' calculator from the type of Prog.Clima. Each calculator receives this element.
            mVap = If(TypeOf Clima Is ClsClimaOra, New ClsGlaserOra(Me), New ClsGlaser(Me))
        End Set
    End Property
    ''' <summary>
    ''' The base copy is assigned to a ClsParetePan, so the base method must return an instance of
    ''' this runtime type. The lines below then attach clones of the condition objects and of each
    ''' joint, in list order.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim cp As ClsParetePan = MyBase.CreaCopia
        cp.Nota = mNota
        cp.bCond = bCond
        cp.BIso = BIso
        cp.CondSup = CondSup.Clone
        cp.CondEsterne = CondEsterne.Clone
        cp.Sostenib = Sostenib.Clone
        For Each pg In Ponti
            cp.Ponti.Add(pg.Clone)
        Next
        Return cp
    End Function
    ''' <summary>
    ''' Shadows the base Clone so callers get a ClsParetePan without casting. The work is done by
    ''' the overridden CreaCopia.
    ''' </summary>
    Public Shadows Function Clone() As ClsParetePan
        Return CreaCopia()
    End Function
    Public ReadOnly Property Vap As ClsGlaser
        Get
            Return mVap
        End Get
    End Property
    Public ReadOnly Property VapOra As ClsGlaserOra
        Get
            ' Returns mVap as the hourly calculator. mVap is a ClsGlaserOra only when the Clima
            ' setter saw a ClsClimaOra, so this is meaningful only with an hourly climate.
            Return mVap
        End Get
    End Property
    Public ReadOnly Property BmuffaSup As Boolean
        Get
            ' Flags mould risk when the element's resistance mRes does not exceed the minimum
            ' acceptable resistance for the mould case. For example, ResMin80 = 0.5 and mRes = 0.4
            ' gives True. A ResMin80 of zero or less never flags.
            Return mRes <= CondSup.ResMin80 AndAlso CondSup.ResMin80 > 0
        End Get
    End Property
    Public ReadOnly Property BcondSup As Boolean
        Get
            ' Same rule as BmuffaSup, but against the minimum resistance for the
            ' surface-condensation case.
            Return mRes <= CondSup.ResMin100 AndAlso CondSup.ResMin100 > 0
        End Get
    End Property
    Public ReadOnly Property BverMuffaSup As Integer
        Get
            ' Gives 1 when there is no mould risk and 0 when there is.
            Return Convert.ToInt32(Not BmuffaSup)
        End Get
    End Property
    Public ReadOnly Property BverCondSup As Integer
        Get
            ' Maps bCond to the result code. The value 0 gives Verifica.OK and the others give
            ' fixed codes.
            Dim ind As New Dictionary(Of Byte, Integer) From {
                {0, Verifica.OK},
                {1, 3},
                {2, 0}
            }
            ' Returns Verifica.NoVer only when the inner side is nonRiscNonContr and BsupE is 2 or
            ' less. Every other combination reports the mapped code.
            If BsupI <> TipoAmb.nonRiscNonContr OrElse BsupE > 2 Then
                Return ind(bCond)
            Else
                Return Verifica.NoVer
            End If

        End Get
    End Property
    Public ReadOnly Property BverVapLim As Integer
        Get
            ' Gives 1 when the peak accumulated condensation from Vap is below MaLim, and 0
            ' otherwise.
            Return Convert.ToInt32(Vap.MaMax < MaLim)
        End Get
    End Property
    Public ReadOnly Property BverVapAnno As Integer
        Get
            Return Convert.ToInt32(Vap.MaAnno)
        End Get
    End Property
    Public Overrides Property Rse() As Double
        Get
            Return MyBase.Rse
        End Get
        Set(ByVal value As Double)
            MyBase.Rse = value
            ' Stores in CondSup.Up the transmittance without the external surface resistance. For
            ' example, U = 0.5 gives 1/U = 2, minus Rse = 0.04 gives 1.96, so Up ≈ 0.510.
            CondSup.Up = 1.0 / (1 / mU - mRse)
        End Set
    End Property
    Public Overrides Property U() As Double
        Get
            Return MyBase.U
        End Get
        Set(ByVal value As Double)
            MyBase.U = value
            ' Skips the update when U is 0 or less, which keeps 1 / mU from being evaluated for a
            ' zero transmittance.
            If mU > 0 Then
                CondSup.Up = 1.0 / (1 / mU - mRse)
            End If
        End Set
    End Property
    Public Overrides Property Orient() As Integer
        Get
            ' Reads CondSup.Orient, not mOrient. The setter and both Apri overloads keep the two
            ' values equal.
            Return CondSup.Orient
        End Get
        Set(value As Integer)
            ' For ground-contact types, a change of orientation replaces the first wall, the floor
            ' and the suspended floor with fresh elements. AggiornaControterra fills the wall for
            ' positive orientations and the floor otherwise, so data from the previous orientation
            ' would otherwise remain.
            If BsupE = TipoAmb.SpazioContr OrElse BsupE = TipoAmb.SolaioSosp Then
                If CondSup.Orient <> value Then
                    With CondSup.controTerra
                        If Not .Muri.Any Then
                            .Muri.Add(New ClsElemTerra)
                        Else
                            .Muri(0) = New ClsElemTerra
                        End If
                        .Pavimento = New ClsElemTerra
                        .PavSosp = New ClsElemTerra
                    End With
                End If
            End If
            mOrient = value
            CondSup.Orient = mOrient
            ' Runs after both orientation copies are updated, so the recalculation sees the new
            ' value.
            Me.CalcRs()
        End Set
    End Property
    Public ReadOnly Property OrientDescr As String
        Get
            ' Chooses the noun from the sign of the orientation. Zero is a roof only when BsupE is
            ' EsternoCop, negative is a floor slab and positive is a wall.
            Dim sr = If(mOrient = 0, If(BsupE = TipoAmb.EsternoCop, "Copertura",
                                       "Solaio"),
                       If(mOrient < 0, "Solaio", "Parete"))
            ' Gives the adjective per outer environment type. For example, a positive orientation
            ' with nonRiscNonContr gives "Parete interna", and orientation -1 with EsternoCop
            ' gives "Solaio esterno".
            Dim sg As New Dictionary(Of Integer, String) From {
                {TipoAmb.nonRiscNonContr, If(mOrient > 0, " interna", " interno")},
                {TipoAmb.nonRiscPartiz, If(mOrient > 0, " interna", " interno")},
                {TipoAmb.SpazioContr, " controterra"},
                {TipoAmb.SolaioSosp, " controterra"},
                {TipoAmb.EsternoCop, If(mOrient = -1, " esterno", If(mOrient > 0, " esterna", ""))}}
            Dim ss = ""
            ' Types missing from the map fall back on the orientation alone. Orientation 0, or
            ' negative values other than -1, then add no adjective.
            If sg.ContainsKey(BsupE) Then
                ss = sg(BsupE)
            ElseIf mOrient = -1 Then
                ss = " esterno"
            ElseIf mOrient > 0 Then
                ss = " esterna"
            End If
            Return sr & ss

        End Get
    End Property
    Public ReadOnly Property BdivInt As Boolean
        Get
            ' True for two pairings: unheated inside with unheated outside, or nonRiscPartiz
            ' inside with EsternoCop outside. Urif, Ulim and the reference check in ScriviUlim all
            ' branch on this.
            Return (BsupI = TipoAmb.nonRiscNonContr AndAlso BsupE = TipoAmb.nonRiscNonContr) OrElse (BsupI = TipoAmb.nonRiscPartiz AndAlso BsupE = TipoAmb.EsternoCop)
        End Get
    End Property
    Public Property Nota As String
        Get
            Return mNota
        End Get
        Set(ByVal value As String)
            mNota = value
        End Set
    End Property
    Public Property BsupI() As Byte
        Get
            Return CondSup.BsupI
        End Get
        Set(ByVal value As Byte)
            CondSup.BsupI = value
        End Set
    End Property
    Public Property BsupE() As Byte
        Get
            Return CondSup.BsupE
        End Get
        Set(ByVal value As Byte)
            CondSup.BsupE = value
            ' Sets mBint to 0 for EsternoCop and SpazioContr and to 1 for every other outer type.
            ' CalcRs then runs with the new value.
            mBint = Convert.ToByte(value <> TipoAmb.EsternoCop AndAlso value <> TipoAmb.SpazioContr)
            Me.CalcRs()
        End Set
    End Property
    Public ReadOnly Property Ylim As Double
        Get
            ' Gives 0.18 for orientation 0, 0.1 for positive orientations and 0 for negative ones.
            ' Because ScriviUlim checks Yie < Ylim, a negative orientation never passes that
            ' comparison.
            Return If(Orient = 0, 0.18, If(Orient > 0, 0.1, 0))
        End Get
    End Property
    Public ReadOnly Property Urif As Double
        Get
            Return If(BdivInt, 0.8, Prog.Urif(mOrient))
        End Get
    End Property
    Public ReadOnly Property Ulim As Double
        Get
            ' For example, a project limit of 0.26 becomes 0.338 when BIso is set. BdivInt
            ' overrides both cases with 0.8.
            Return If(BdivInt, 0.8, If(BIso, 1.3 * Prog.Ulim(mOrient), Prog.Ulim(mOrient)))
        End Get
    End Property
    Public ReadOnly Property Udetr As Double
        Get
            Return Prog.Udetr(mOrient)
        End Get
    End Property
    Public ReadOnly Property UptLim As Double
        Get
            ' A zero area returns the plain project limit, which keeps the weighted average from
            ' dividing by zero.
            If mArea = 0 Then
                Return Prog.Ulim(mOrient)
            Else
                ' Adds PsiLim × LunghTot only for joints whose category is in categoriePonti,
                ' whose BposIso is non-negative and whose PsiLim has a value. Other joints add
                ' nothing to the allowance.
                Dim PsiMed = (From po In Ponti Where ZenvozoStringhe.categoriePonti.ContainsKey(po.Cat) AndAlso
                              po.BposIso >= 0 AndAlso
                              po.PsiLim.HasValue Select po.PsiLim.Value * po.LunghTot).Sum
                ' Area-weighted limit. For example, area 10, Ulim 0.3 and one qualifying joint
                ' with PsiLim 0.1 over 5 m give (3 + 0.5) / 10 = 0.35.
                Return (mArea * Prog.Ulim(mOrient) + PsiMed) / mArea
            End If
        End Get
    End Property
    Public ReadOnly Property Uconfr As Double
        Get
            If BsupE = TipoAmb.SpazioContr OrElse BsupE = TipoAmb.SolaioSosp Then
                ' Ground-contact elements are judged on the transmittance computed by the ground
                ' model for the current orientation, not on U.
                Return CondSup.controTerra.U(Orient)
            Else
                Return U
            End If
        End Get
    End Property
    Public ReadOnly Property Usc As Double
        Get
            ' Btr applies only when either side is nonRiscPartiz, except for nonRiscPartiz inside
            ' with EsternoCop outside, which uses 1. For example, Uconfr 0.4 with Btr 0.5 gives
            ' Usc = 0.2.
            Dim Btr As Double = If(BsupI = TipoAmb.nonRiscPartiz OrElse BsupE = TipoAmb.nonRiscPartiz, If(BsupI = TipoAmb.nonRiscPartiz AndAlso BsupE = TipoAmb.EsternoCop, 1, CondSup.Btr), 1)
            Return Uconfr * Btr
        End Get
    End Property
    Public ReadOnly Property Upt As Double
        Get
            If mArea = 0 Then
                Return Usc
            Else
                ' Sums Ht over every joint, with none of the filters that UptLim applies. For
                ' example, area 10, Usc 0.2 and total Ht 0.5 give (2 + 0.5) / 10 = 0.25.
                Dim PsiMed = (From po In Ponti Select po.Ht).Sum
                Return (mArea * Usc + PsiMed) / mArea
            End If
        End Get
    End Property
    Public Overrides Sub CalcU()
        MyBase.CalcU()
        ' Guards against a call made before the constructor has created CondSup.
        If CondSup IsNot Nothing Then
            CondSup.Up = 1.0 / (1 / mU - mRse)
            ' Calls the ground update for every outer type below EsternoCop. AggiornaControterra
            ' changes elements only for SpazioContr and SolaioSosp, but it always recomputes
            ' CalcLs.
            If BsupE < TipoAmb.EsternoCop Then AggiornaControterra()
        End If
    End Sub
    Private Sub AggiornaControterra()
        With CondSup.controTerra
            If BsupE = TipoAmb.SpazioContr Then
                ' Positive orientations refresh the first ground wall, adding one if the list is
                ' empty. Zero and negative orientations refresh the floor instead.
                If Orient > 0 Then
                    If Not .Muri.Any Then .Muri.Add(New ClsElemTerra)
                    .Muri(0).FromPar(Me)
                Else
                    .Pavimento.FromPar(Me)
                End If
            ElseIf BsupE = TipoAmb.SolaioSosp Then
                .PavSosp.FromPar(Me)
            End If
            ' Runs after the element data has been copied from this wall, so the recomputation
            ' uses the current values.
            .CalcLs()
        End With

    End Sub
    Public Overrides Sub ScriviRiga(grd As DataGridView, index As Integer)
        ' Runs the condensation calculation before the row is filled.
        Vap.CalcCond()
        With grd.Rows(index)
            .HeaderCell.Value = (index + 1).ToString
            .Cells(0).Value = Me.Descr
            .Cells(1).Value = OrientDescr
            .Cells(2).Value = U
            .Cells(3).Value = Yie
            ' The two check results go into the cells' Tag as integer codes, not into Value.
            .Cells(4).Tag = BverMuffaSup
            .Cells(5).Tag = BverCondSup
            ' Moves the grid's current cell to the first column of the row just written.
            grd.CurrentCell = .Cells(0)
        End With
    End Sub
    Public Overrides Function CreaDoc() As MigraDoc.DocumentObjectModel.Document
        Dim wDoc As New Document With {.UseCmykColor = True}
        Dim sec As MigraDoc.DocumentObjectModel.Section = wDoc.AddSection()
        Prog.DefinisciStili(sec)
        With sec.AddTable
            .AddColumn("17cm").Shading.Color = ZenvozoRtfRep.lightGray
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddRow()(0).AddParagraph("RELAZIONE - ANALISI SINGOLA STRUTTURA").Style = "Heading1"
        End With
        sec.AddParagraph()
        sec.AddParagraph($"Struttura: {Me.Descr}").Style = "Heading3"
        ' Looks up a public method named "Scrivi" plus each selected name on the runtime type and
        ' invokes it with the section. Names without a matching method are skipped. The order of
        ' Prog.bSelRel therefore sets the order of the report, and any new section writer needs to
        ' take a single Section argument.
        For Each nm In Prog.bSelRel
            Dim mi = Me.GetType.GetMethod("Scrivi" + nm)
            If mi IsNot Nothing Then
                mi.Invoke(Me, New Object() {sec})
            End If
        Next

        ' Runs after all sections are written, so it applies to the finished section.
        Prog.DefinisciFooter(sec)
        Return wDoc
    End Function
    Public Sub ScriviDettaglioPar(sec As Section)
        sec.AddParagraph()
        sec.AddParagraph("Dettaglio struttura", "Heading4")
        ScriviDettaglio(sec)
    End Sub
    Public Overrides Sub ScriviDettaglio(sec As Section)
        ' Prints the note only when it is not empty, ahead of the base details.
        If Not String.IsNullOrEmpty(Nota) Then
            sec.AddParagraph(Nota)
        End If
        MyBase.ScriviDettaglio(sec)
        sec.AddParagraph("Parametri dinamici").Format.Font.Italic = True
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("7.5cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Cells(1).AddParagraph("Valori invernali")
                .Cells(2).AddParagraph("Valori estivi")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Trasmittanza termica [W/m²K]")
                .Cells(1).AddParagraph(U.ToString("0.000"))
                .Cells(2).AddParagraph(Uest.ToString("0.000"))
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
                ' Splits the phase shift into whole hours and minutes. For example, 9.75 prints as
                ' "9h 45'".
                .Cells(1).AddParagraph(String.Concat(Fix(ParInerz.Phi).ToString, "h ", (60 * (ParInerz.Phi - Fix(ParInerz.Phi))).ToString("0"), "'"))
                .Cells(2).AddParagraph(String.Concat(Fix(ParInerz.PhiEst).ToString, "h ", (60 * (ParInerz.PhiEst - Fix(ParInerz.PhiEst))).ToString("0"), "'"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Capacità termica periodica interna [kJ/m²K]")
                .Cells(1).AddParagraph((ParInerz.ChiInt).ToString("0.00"))
                .Cells(2).AddParagraph((ParInerz.ChiIntEst).ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Capacità termica periodica esterna [kJ/m²K]")
                .Cells(1).AddParagraph((ParInerz.ChiEst).ToString("0.00"))
                .Cells(2).AddParagraph((ParInerz.ChiEstEst).ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Ammettenza interna [W/m²K]")
                .Cells(1).AddParagraph((ParInerz.Yii).ToString("0.000"))
                .Cells(2).AddParagraph((ParInerz.YiiEst).ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Ammettenza esterna [W/m²K]")
                .Cells(1).AddParagraph((ParInerz.Yee).ToString("0.000"))
                .Cells(2).AddParagraph((ParInerz.YeeEst).ToString("0.000"))
            End With
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    Public Sub ScriviUlim(sec As Section)
        sec.AddParagraph("Verifiche trasmittanze", "Heading4")
        sec.AddParagraph().AddFormattedText("Trasmittanza termica stazionaria", TextFormat.Italic)
        Dim ver As Integer
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("12.25cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            ' Rows 0 and 1 always exist. The later branches write by fixed row index, so each
            ' AddRow must come before the Cell call that targets that row.
            .AddRow()
            .Cell(0, 0).AddParagraph("Irradianza max nella località [W/m²]")
            .Cell(0, 1).AddParagraph($"{Prog.Clima.Ims.ToString("0.0")} {If(Prog.Clima.Ims < 290, "<", "≥")} 290")
            .AddRow()
            .Cell(1, 0).AddParagraph("Trasmittanza di progetto [W/m²K]")
            .Cell(1, 1).AddParagraph(Usc.ToString("0.000"))
            ' Values of TipoInterv of 5 and above show only the irradiance and
            ' design-transmittance rows.
            If Prog.TipoInterv < 5 Then
                ' Adds rows 2 and 3 together, which covers both the reference branch and the
                ' minimum-requirements branch.
                .AddRow()
                .AddRow()
                If Prog.BUrif Then
                    .Cell(2, 0).AddParagraph("Trasmittanza di riferimento [W/m²K]")
                    .Cell(2, 1).AddParagraph(Urif.ToString("0.00"))
                    ' Compares with the reference value only when BdivInt is true and TipoInterv
                    ' is not 1. Otherwise the result is Verifica.NoVer.
                    ver = If(BdivInt AndAlso Prog.TipoInterv <> 1, Convert.ToInt32(Usc <= Urif), Verifica.NoVer)
                    .Cell(3, 0).AddParagraph("Confronto con edificio di riferimento")
                    ZenvozoRtfRep.V(.Cell(3, 1).AddParagraph, ver)
                Else
                    .Cell(2, 0).AddParagraph("Trasmittanza limite requisiti minimi [W/m²K]")
                    .Cell(2, 1).AddParagraph(Ulim.ToString("0.00"))
                    ' Computed once here and printed by every sub-branch except BdivInt under
                    ' AnnoLim 3 with TipoInterv 3, which prints NoVer instead.
                    ver = Convert.ToInt32(Usc <= Ulim)
                    If Prog.AnnoLim = 3 Then
                        If Prog.TipoInterv = 3 Then
                            If BdivInt Then
                                .Cell(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi)")
                                ZenvozoRtfRep.V(.Cell(3, 1).AddParagraph, Verifica.NoVer)
                            Else
                                .Cell(3, 0).AddParagraph("Verifica limite trasmittanza sezione corrente")
                                ZenvozoRtfRep.V(.Cell(3, 1).AddParagraph, ver)
                                ' Adds rows 4 to 6 for the comparison that includes thermal
                                ' bridges. There, the design value Upt and the limit UptLim both
                                ' account for the joints.
                                .AddRow()
                                .AddRow()
                                .AddRow()
                                .Cell(4, 0).AddParagraph("Trasmittanza di progetto con ponti termici [W/m²K]")
                                .Cell(4, 1).AddParagraph(Upt.ToString("0.000"))
                                .Cell(5, 0).AddParagraph("Trasmittanza limite con ponti termici [W/m²K]")
                                .Cell(5, 1).AddParagraph(UptLim.ToString("0.000"))
                                ver = Convert.ToInt32(Upt <= UptLim)
                                .Cell(6, 0).AddParagraph("Verifica limite trasmittanza con ponti termici")
                                ZenvozoRtfRep.V(.Cell(6, 1).AddParagraph, ver)
                            End If
                        Else
                            .Cell(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi)")
                            ZenvozoRtfRep.V(.Cell(3, 1).AddParagraph, ver)
                        End If
                    Else
                        .Cell(3, 0).AddParagraph("Verifica limite trasmittanza (requisiti minimi), senza ponti termici")
                        ' Passes ver and then the constant 4 to ZenvozoRtfRep.V on the same
                        ' paragraph, separated by a space.
                        ZenvozoRtfRep.V(ZenvozoRtfRep.T(ZenvozoRtfRep.V(.Cell(3, 1).AddParagraph, ver), " "), 4)
                    End If

                End If
                If Prog.Bdetr Then
                    ' Takes the row count before adding, so the deduction rows land right after
                    ' whichever branch ran above.
                    Dim indrigaU = .Rows.Count
                    .AddRow()
                    .AddRow()
                    .Cell(indrigaU, 0).AddParagraph("Trasmittanza limite per accedere alle detrazioni [W/m²K]")
                    .Cell(indrigaU + 1, 0).AddParagraph("Verifica limite trasmittanza (detrazioni)")
                    .Cell(indrigaU, 1).AddParagraph(Udetr.ToString("0.00"))
                    ' Compares Uconfr, without the Btr factor that Usc applies, against the
                    ' deduction limit.
                    ver = Convert.ToInt32(Uconfr <= Udetr)
                    ZenvozoRtfRep.V(.Cell(indrigaU + 1, 1).AddParagraph, ver)
                End If
            End If

        End With
        sec.AddParagraph()
        sec.AddParagraph().AddFormattedText("Trasmittanza termica periodica e verifiche inerziali", TextFormat.Italic)
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("12.25cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.75cm").Format.Alignment = ParagraphAlignment.Center
            .AddRow()
            .Cell(0, 0).AddParagraph("Trasmittanza periodica di progetto [W/m²K]")
            .Cell(0, 1).AddParagraph(Yie.ToString("0.000"))
            ' The Ylim check appears only when the site's maximum irradiance is at least 290 and
            ' TipoInterv is 0 or 2. Otherwise only the surface mass is listed.
            If Prog.Clima.Ims >= 290 AndAlso
                (Prog.TipoInterv = 0 OrElse Prog.TipoInterv = 2) Then
                .AddRow()
                .Cell(1, 0).AddParagraph("Trasmittanza periodica limite requisiti minimi [W/m²K]")
                .Cell(1, 1).AddParagraph(Ylim.ToString("0.000"))
                .AddRow()
                .Cell(2, 0).AddParagraph("Verifica limite trasmittanza periodica (requisiti minimi)")
                ' Strict comparison, so a Yie exactly equal to Ylim does not pass.
                ver = Convert.ToInt32(Yie < Ylim)
                Dim ptV = .Cell(2, 1).AddParagraph()
                ZenvozoRtfRep.V(ptV, ver)
                ' For walls (positive orientation) facing EsternoCop, the Ylim check and the 230
                ' surface-mass check appear side by side. When the mass exceeds 230 but Yie fails,
                ' the Yie paragraph also receives Verifica.NoVer.
                If Orient > 0 AndAlso BsupE = TipoAmb.EsternoCop Then
                    If MassaSupInt > 230 AndAlso Yie >= Ylim Then
                        ZenvozoRtfRep.V(ptV, Verifica.NoVer)
                    End If
                    .AddRow()
                    .Cell(3, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                    .Cell(3, 1).AddParagraph(MassaSupInt.ToString("0.0"))
                    .AddRow()
                    .Cell(4, 0).AddParagraph("Massa superficiale limite requisiti minimi [kg/m²]")
                    .Cell(4, 1).AddParagraph("230")
                    .AddRow()
                    .Cell(5, 0).AddParagraph("Verifica limite massa superficiale (requisiti minimi)")
                    ver = Convert.ToInt32(MassaSupInt > 230)
                    Dim ptM = .Cell(5, 1).AddParagraph()
                    ZenvozoRtfRep.V(ptM, ver)
                    ' Mirrors the rule above: when Yie passes but the mass does not exceed 230,
                    ' the mass paragraph receives Verifica.NoVer as well.
                    If MassaSupInt <= 230 AndAlso Yie < Ylim Then ZenvozoRtfRep.V(ptM, Verifica.NoVer)
                Else
                    ' Roofs (orientation 0) keep the plain Yie result. Every other orientation
                    ' here has Verifica.NoVer added to the Yie paragraph.
                    If Orient <> 0 Then ZenvozoRtfRep.V(ptV, Verifica.NoVer)
                    .AddRow()
                    .Cell(.Rows.Count - 1, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                    .Cell(.Rows.Count - 1, 1).AddParagraph(MassaSupInt.ToString("0.0"))
                End If
            Else
                .AddRow()
                .Cell(1, 0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
                .Cell(1, 1).AddParagraph(MassaSupInt.ToString("0.0"))
            End If
        End With
        sec.AddParagraph()
        ' The joint table appears only when Prog.BUpt is set and there is at least one joint. It
        ' has eight columns: a row number, then one column per listed joint property.
        If Prog.BUpt AndAlso Ponti.Any Then
            sec.AddParagraph().AddFormattedText("Trasmittanza media con ponti termici", TextFormat.Italic)
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                .AddColumn("0.75cm")
                .Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
                .Columns(0).Format.Alignment = ParagraphAlignment.Center
                .AddColumn("4.05cm").Format.Alignment = ParagraphAlignment.Left
                .AddColumn("3.9cm").Format.Alignment = ParagraphAlignment.Left
                .AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Right
                .AddColumn("2.8cm").Format.Alignment = ParagraphAlignment.Left
                .AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Right
                .AddColumn("1.25cm").Format.Alignment = ParagraphAlignment.Right
                .AddColumn("1.25cm").Format.Alignment = ParagraphAlignment.Right
                With .AddRow
                    .Shading.Color = ZenvozoRtfRep.lightGray
                    .Format.Alignment = ParagraphAlignment.Center
                    ZenvozoRtfRep.T(.Cells(1).AddParagraph, "Descrizione")
                    ZenvozoRtfRep.T(.Cells(2).AddParagraph, "Tipo")
                    ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(.Cells(3).AddParagraph, "y", "sym"), "e", "ped"), $"{vbCrLf}[W/mK]")
                    ZenvozoRtfRep.T(.Cells(4).AddParagraph, "Posizione dell'isolante")
                    ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(.Cells(5).AddParagraph, "y", "sym"),
                                               "tab", "ped"), $"{vbCrLf}[W/mK]")
                    ZenvozoRtfRep.T(.Cells(6).AddParagraph, $"L{vbCrLf}[m]")
                    ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(
                                        .Cells(7).AddParagraph, "%"), "F", "sym"),
                                               "PT", "ped"), $"{vbCrLf}[%]")
                End With
                Dim ip As Integer = 0
                For Each po In Ponti
                    ip += 1
                    With .AddRow
                        .Cells(0).AddParagraph(ip.ToString)
                        .Cells(1).AddParagraph(po.Descr)
                        .Cells(2).AddParagraph(po.Tipo)
                        .Cells(3).AddParagraph(po.Psi.ToString("0.000"))
                        .Cells(4).AddParagraph(po.BposIsoDescr)
                        ' A joint without a PsiLim prints 0.000.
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

    Public Sub ScriviMuffa(sec As Section)
        ' DefaultView is the table's single default view, so the RowFilter and Sort set here
        ' change that shared view. The second table below sets them again before using it.
        Dim dv As DataView = ZenvozoIO.dsZenvozo.Tables("legenda").DefaultView
        dv.RowFilter = "ID>0 AND ID<7"
        dv.Sort = "ID asc"
        sec.AddParagraph("Verifiche igrotermiche superficiali", "Heading4")
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("3.5cm").Shading.Color = ZenvozoRtfRep.lightGray
            Dim i As Integer
            For i = 1 To 6
                .AddColumn("2.25cm").Format.Alignment = ParagraphAlignment.Right
            Next
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Format.Alignment = ParagraphAlignment.Center
            End With
            ' Assumes the filtered view holds six legend rows in ID order. Header column j takes
            ' row j - 1.
            For j As Integer = 1 To 6
                Dim pr = .Cell(0, j).AddParagraph
                ZenvozoRtfRep.FT(pr, dv(j - 1)("Simbolo").ToString, dv(j - 1)("Font").ToString)
                ZenvozoRtfRep.FT(pr, dv(j - 1)("Pedice").ToString, "ped")
                ZenvozoRtfRep.T(pr, $"{vbCrLf}[{dv(j - 1)("Unità di misura").ToString}]")
            Next

            For i = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(ZenvozoUtil.Mese(i))
                    .Cells(1).AddParagraph(CondSup.Te(i).ToString("0.0"))
                    .Cells(2).AddParagraph(CondSup.Pe(i).ToString("0"))
                    ' The relative humidities are scaled by 100 before printing as percentages.
                    .Cells(3).AddParagraph((100 * CondSup.URe(i)).ToString("0.0"))
                    .Cells(4).AddParagraph(CondSup.Ti(i).ToString("0.0"))
                    .Cells(5).AddParagraph(CondSup.Pi(i).ToString("0"))
                    .Cells(6).AddParagraph((100 * CondSup.URi(i)).ToString("0.0"))
                End With
            Next
        End With
        sec.AddParagraph($"Ambiente interno: {TipoAmbDescr(BsupI)}")
        sec.AddParagraph($"Ambiente esterno: {TipoAmbDescr(BsupE)}")
        ' For a partition towards an unheated space, the unheated-space type and its Btr factor
        ' are printed below the environments.
        If BsupE = TipoAmb.nonRiscPartiz Then
            sec.AddParagraph(vbTab & ZenvozoStringhe.StipoAmbNrisc(CondSup.TipoAmbNrisc))
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(sec.AddParagraph(), vbTab & "b"), "tr", "ped"), $" = {CondSup.Btr}")
        End If
        sec.AddParagraph()

        ' Switches the shared view to legend IDs above 7 and below 12 for the temperature-factor
        ' headers.
        dv.RowFilter = "ID>7 And ID<12"
        dv.Sort = "ID asc"
        sec.AddParagraph("Verifica del rischio di formazione di muffa superficiale e di condensa superficiale", "Heading4")
        sec.AddParagraph("Fattore di temperatura").Format.Font.Italic = True
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("3.5cm").Shading.Color = ZenvozoRtfRep.lightGray
            Dim i As Integer
            For i = 1 To 4
                .AddColumn("3.375cm").Format.Alignment = ParagraphAlignment.Right
            Next
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Format.Alignment = ParagraphAlignment.Center
                .Cells(1).AddParagraph($"Rischio{vbCrLf}formazione muffa")
                .Cells(1).MergeRight = 1
                .Cells(3).AddParagraph($"Rischio{vbCrLf}condensa superficiale")
                .Cells(3).MergeRight = 1
            End With
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Format.Alignment = ParagraphAlignment.Center
            End With
            Dim iC = 1
            ' Takes view rows 0, 2, 1 and 3 for columns 1 to 4. The first and third legend rows
            ' therefore head the mould columns, and the second and fourth head the condensation
            ' columns.
            For Each Ind In New Integer() {1, 3, 2, 4}
                Dim pr = .Cell(1, iC).AddParagraph
                ZenvozoRtfRep.FT(pr, dv(Ind - 1)("Simbolo").ToString, dv(Ind - 1)("Font").ToString)
                ZenvozoRtfRep.FT(pr, dv(Ind - 1)("Pedice").ToString, "ped")
                ZenvozoRtfRep.T(pr, $"{vbCrLf}[{dv(Ind - 1)("Unità di misura").ToString}]")
                iC += 1
            Next

            For i = 1 To 12
                With .AddRow
                    .Cells(0).AddParagraph(ZenvozoUtil.Mese(i))
                    ' Highlights the critical month of each check. An index of 0 or less matches
                    ' no month.
                    If i = CondSup.IndMese80 Then
                        .Cells(1).Shading.Color = Colors.LightYellow
                        .Cells(2).Shading.Color = Colors.LightYellow
                    End If
                    If i = CondSup.IndMese100 Then
                        .Cells(3).Shading.Color = Colors.LightYellow
                        .Cells(4).Shading.Color = Colors.LightYellow

                    End If

                    .Cells(1).AddParagraph(CondSup.TsupMin80(i).ToString("0.0"))
                    Dim pr80 = .Cells(2).AddParagraph
                    ' Prints "-" for factors outside (-1000, 1000), and adds "*" to factors of 1
                    ' or more.
                    If CondSup.FattTemp80(i) > -1000 And CondSup.FattTemp80(i) < 1000 Then
                        pr80.AddText(CondSup.FattTemp80(i).ToString("0.000"))
                        If CondSup.FattTemp80(i) >= 1 Then
                            ZenvozoRtfRep.T(pr80, "*")
                        End If
                    Else
                        ZenvozoRtfRep.T(pr80, "-")
                    End If
                    .Cells(3).AddParagraph(CondSup.TsupMin100(i).ToString("0.0"))
                    Dim pr100 = .Cells(4).AddParagraph
                    If CondSup.FattTemp100(i) > -1000 And CondSup.FattTemp100(i) < 1000 Then
                        pr100.AddText(CondSup.FattTemp100(i).ToString("0.000"))
                        If CondSup.FattTemp100(i) >= 1 Then
                            ZenvozoRtfRep.T(pr100, "*")
                        End If
                    Else
                        ZenvozoRtfRep.T(pr100, "-")
                    End If

                End With
            Next


        End With

        sec.AddParagraph()
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("8cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("4.5cm").Format.Alignment = ParagraphAlignment.Center
            .AddColumn("4.5cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Cells(1).AddParagraph($"Rischio{vbCrLf}formazione muffa")
                .Cells(2).AddParagraph($"Rischio{vbCrLf}condensa superficiale")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Mese critico")
                .Cells(1).AddParagraph(ZenvozoUtil.Mese(CondSup.IndMese80))
                .Cells(2).AddParagraph(ZenvozoUtil.Mese(CondSup.IndMese100))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Fattore di temperatura")
                ' Shows "---" when no critical month was found, that is, when the index is 0 or
                ' less.
                .Cells(1).AddParagraph(If(CondSup.IndMese80 <= 0, "---", CondSup.FrsiMax80.ToString("0.000")))
                .Cells(2).AddParagraph(If(CondSup.IndMese100 <= 0, "---", CondSup.FrsiMax100.ToString("0.000")))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Resistenza minima accettabile [m²K/W]")
                ' Shows the minimum resistance only when it is not negative and a critical month
                ' exists.
                .Cells(1).AddParagraph(If(Not (CondSup.ResMin80 < 0) AndAlso CondSup.IndMese80 <> 0, CondSup.ResMin80.ToString("0.000"), "---"))
                .Cells(2).AddParagraph(If(Not (CondSup.ResMin100 < 0) AndAlso CondSup.IndMese100 <> 0, CondSup.ResMin100.ToString("0.000"), "---"))
            End With
            With .AddRow
                Dim ver As Integer
                .Cells(0).AddParagraph("Verifica limite")
                ver = Convert.ToInt32(Not BmuffaSup)
                ZenvozoRtfRep.V(.Cells(1).AddParagraph, ver)

                ver = Convert.ToInt32(Not BcondSup)
                Dim pv = .Cells(2).AddParagraph
                ZenvozoRtfRep.V(pv, ver)
                ' For unheated inside with nonRiscPartiz outside, the condensation paragraph also
                ' receives Verifica.NoVer.
                If BsupI = TipoAmb.nonRiscNonContr AndAlso BsupE = TipoAmb.nonRiscPartiz Then
                    ZenvozoRtfRep.V(pv, Verifica.NoVer)
                End If
            End With
            With .AddRow
                .Cells(0).AddParagraph("Resistenza termica dell'elemento [m²K/W]")
                .Cells(1).MergeRight = 1
                ' Prints 1/U, merged across both result columns.
                .Cells(1).AddParagraph((1 / U).ToString("0.000"))
            End With
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    Public Sub ScriviPress(sec As Section)
        ' Recomputes condensation before the charts and BverCondSup read their results.
        Vap.CalcCond()
        sec.AddParagraph("Verifica condensa interstiziale", "Heading4")
        sec.AddParagraph()
        ' Walks the months from October to September, so the charts follow that cycle and not the
        ' calendar year.
        For Each m In {10, 11, 12, 1, 2, 3, 4, 5, 6, 7, 8, 9}
            If bGrafMese(m) = Verifica.OK Then
                Dim wCht As New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 500, .Height = 250}
                Vap.DisegnaPress(wCht, m)
                Dim pm = sec.AddParagraph
                pm.AddText($"{UCase(ZenvozoUtil.Mese(m))}{vbCrLf}")
                ZenvozoRtfRep.C(pm, wCht, 10.0)
                pm.Format.Font.Bold = True
                sec.AddParagraph()
            End If
        Next
        With sec.AddTable
            .Borders.Width = 1
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray
                .Cells(1).AddParagraph("Rischio condensa interstiziale")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Verifica limite")
                ZenvozoRtfRep.V(.Cells(1).AddParagraph, BverCondSup)
            End With
        End With
        ' The accumulated-condensation table and chart appear only when bCond is 1 or 2.
        If bCond >= 1 Then
            sec.AddParagraph()
            sec.AddParagraph("Dettaglio condensa accumulata").Format.Font.Italic = True
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
                .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
                .AddColumn("3.5cm").Format.Alignment = ParagraphAlignment.Center
                With .AddRow
                    .Cells(0).AddParagraph("Quantità massima raggiunta [g/m²]")
                    ' MaMax is multiplied by 1000 before printing, to match the g/m² label.
                    .Cells(1).AddParagraph((Vap.MaMax * 1000).ToString("0"))
                    .Cells(2).AddParagraph("-")
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Quantità ammissibile secondo UNI EN ISO 13788 [g/m²]")
                    .Cells(1).AddParagraph((MaLim * 1000).ToString)
                    ZenvozoRtfRep.V(.Cells(2).AddParagraph, BverVapLim)
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Evaporazione entro 12 mesi della condensa accumulata")
                    .Cells(1).AddParagraph("-")
                    ZenvozoRtfRep.V(.Cells(2).AddParagraph, BverVapAnno)
                End With
            End With
            sec.AddParagraph()
            Dim wCht As New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 600, .Height = 250}
            Vap.DisegnaCond(wCht)
            ZenvozoRtfRep.C(sec.AddParagraph, wCht, 17.0)
            sec.AddParagraph()

        End If
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub
    Public Sub ScriviVapOra(sec As Section)
        ' Checks the type of Prog.Clima, not the element's own Clima. It also reads VapOra, which
        ' holds a ClsGlaserOra only when the Clima setter saw an hourly climate.
        If TypeOf Prog.Clima Is ClsClimaOra Then
            VapOra.CalcCondAnno()


            sec.AddParagraph()
            sec.AddParagraph("Verifica condensa interstiziale oraria", "Heading4")
            sec.AddParagraph()
            Dim wCht As New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
            ' Chart index 1 is the external surface, and index interfacce.Count, drawn last, is
            ' the internal surface.
            VapOra.DisegnaVapOra(wCht, 1, 0, 0)
            Dim pEst = sec.AddParagraph("Superficie esterna")
            pEst.Format.Alignment = ParagraphAlignment.Center
            pEst.Format.Font.Italic = True
            ZenvozoRtfRep.C(pEst, wCht, 17.0)
            sec.AddPageBreak()
            ' Inner indices 2 to Count - 1 are drawn only where interfacce(i - 1).bCond is set.
            ' For example, with Count = 4, interfaces 1 and 2 are candidates and are labelled by i
            ' - 1. With fewer than three entries the loop does not run.
            For i = 2 To VapOra.interfacce.Count - 1
                If VapOra.interfacce(i - 1).bCond Then

                    wCht = New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
                    VapOra.DisegnaVapOra(wCht, i, 0, 0)
                    Dim pInt = sec.AddParagraph($"Interfaccia {i - 1}")
                    pInt.Format.Alignment = ParagraphAlignment.Center
                    pInt.Format.Font.Italic = True
                    ZenvozoRtfRep.C(pInt, wCht, 17.0)
                    sec.AddPageBreak()
                End If
            Next
            wCht = New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 1700, .Height = 1300}
            VapOra.DisegnaVapOra(wCht, VapOra.interfacce.Count, 0, 0)
            Dim pSupInt = sec.AddParagraph("Superficie interna")
            pSupInt.Format.Alignment = ParagraphAlignment.Center
            pSupInt.Format.Font.Italic = True
            ZenvozoRtfRep.C(pSupInt, wCht, 17.0)
            sec.AddParagraph()
            sec.AddPageBreak()
        End If

    End Sub
    Public Sub ScriviTempest(sec As Section)
        ' The hourly external-temperature section requires an outer type of EsternoCop or above
        ' and an hourly project climate.
        If BsupE >= TipoAmb.EsternoCop AndAlso TypeOf Prog.Clima Is ClsClimaOra Then
            Dim TempEst As New ClsTempEst(Me)
            sec.AddParagraph("Sfasamento e attenuazione", "Heading4")
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                .AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
                .AddColumn("7cm").Format.Alignment = ParagraphAlignment.Center
                With .AddRow
                    .Cells(0).AddParagraph("Fattore di attenuazione")
                    .Cells(1).AddParagraph(TempEst.Fa.ToString("0.00"))
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Sfasamento")
                    .Cells(1).AddParagraph(Fix(TempEst.Phi).ToString("0") + "h " +
                                           (60 * (TempEst.Phi - Fix(TempEst.Phi))).ToString("0") + "'")
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Orientamento")
                    .Cells(1).AddParagraph(ZenvozoStringhe.Sorient(TempEst.Orient).Item1)
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Colore")
                    ' Shows the raw RGB values when azienda is empty, and the name pair otherwise.
                    .Cells(1).AddParagraph(If(SupEst.azienda = "", $"RGB {SupEst.Colore.R},{SupEst.Colore.G},{SupEst.Colore.B}", $"{SupEst.azienda} - {SupEst.nome}"))
                    .Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(SupEst.Colore.R, SupEst.Colore.G, SupEst.Colore.B)
                    ' CInt widens the first Byte so the sum is computed as Integer instead of
                    ' Byte. Sums below 383 get white text, for example 100 + 100 + 100 = 300.
                    ' Higher sums get black, for example 200 + 200 + 0 = 400.
                    .Cells(1).Format.Font.Color = If(CInt(SupEst.Colore.R) + SupEst.Colore.G + SupEst.Colore.B < 383,
                                                     Colors.White, Colors.Black)
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Fattore di assorbimento solare")
                    .Cells(1).AddParagraph(SupEst.AlphaEq.ToString)
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Energia totale [kWh/m²]")
                    ' Uses one decimal when BclimaAnno is 1 and three decimals otherwise.
                    .Cells(1).AddParagraph(If(TempEst.BclimaAnno = 1, TempEst.Qtot.ToString("0.0"), TempEst.Qtot.ToString("0.000")))
                End With
            End With
            sec.AddParagraph()
            Dim wCht As New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 800, .Height = 500}
            ' Charts the fixed one-year range passed to Disegna.
            TempEst.Disegna(wCht, New DateTime(2015, 1, 1), New DateTime(2015, 12, 31))
            ZenvozoRtfRep.C(sec.AddParagraph, wCht, 17.0)
            sec.AddParagraph()
            sec.AddPageBreak()
        End If
    End Sub

    Public Sub ScriviAsciug(sec As Section)
        ' Writes the section only when a wet layer is chosen. The drying calculation runs first,
        ' so NrMesi and the chart reflect it.
        If indBagnato > 0 Then
            Vap.CalcTempoAsciug()
            sec.AddParagraph("Verifica tempo di asciugatura", "Heading4")
            With sec.AddTable
                .Borders.Width = 1
                .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                .AddColumn("6cm").Shading.Color = ZenvozoRtfRep.lightGray
                With .Columns(0)
                    .Format.Alignment = ParagraphAlignment.Left
                End With
                .AddColumn("11cm")
                With .AddRow
                    .Cells(0).AddParagraph("Strato considerato bagnato")
                    .Cells(0).AddParagraph("(si ipotizza umidità pari a 1 kg/m²)")
                    .Cells(1).AddParagraph($"{indBagnato} - {materiali(indBagnato - 1).Descr}")
                End With
                With .AddRow
                    .Cells(0).AddParagraph("Risultato")
                    ' NrMesi = 0 is reported as a drying time longer than ten years.
                    .Cells(1).AddParagraph(If(Vap.NrMesi = 0, "Tempo di asciugatura maggiore di 10 anni",
                                              $"Tempo di asciugatura: { Vap.NrMesi} mesi"))
                End With
            End With
            sec.AddParagraph()
            Dim wCht As New System.Windows.Forms.DataVisualization.Charting.Chart With {.Width = 600, .Height = 400}
            Vap.DisegnaAsciug(wCht)
            ZenvozoRtfRep.C(sec.AddParagraph, wCht, 17.0)
            sec.AddParagraph()
            sec.AddPageBreak()

        End If
    End Sub
    Public Overrides Sub Apri(cnn As OleDb.OleDbConnection,
                              tabella As String, tabMat As String,
                              ID As Integer, IDpar As Integer, Optional cat As String = "")
        ' Loads the base data first, then the condition objects and joints for the same IDpar.
        MyBase.Apri(cnn, tabella, tabMat, ID, IDpar, "")
        CondSup.Apri(cnn, IDpar)
        ' Copies the loaded orientation into CondSup because the Orient getter reads it from
        ' there.
        CondSup.Orient = mOrient
        CondEsterne.Apri(cnn, IDpar)
        Sostenib.Apri(cnn, IDpar)
        ' IDpar is an Integer, so the interpolated query always contains a plain number.
        Using cmd As New OleDb.OleDbCommand(($"SELECT * FROM ponti WHERE IDpar={IDpar} ORDER BY ID"), cnn)
            ApriPonti(cmd)
        End Using
    End Sub
    ''' <summary>
    ''' Appends to whatever Ponti already holds. Any exception ends the read quietly: joints read
    ''' before the failure stay in the list, and a missing ponti table leaves it unchanged.
    ''' </summary>
    Private Sub ApriPonti(cmd As IDbCommand)
        Try
            Using DR = cmd.ExecuteReader
                While DR.Read
                    Dim p As New ClsGiunto
                    p.Apri(DR)
                    Ponti.Add(p)
                End While
            End Using
        Catch
        End Try
    End Sub
    Public Overrides Sub Apri(DR As IDataReader)
        MyBase.Apri(DR)

        ' Collects the reader's column names, so that each column below is read only when it
        ' exists. Without a column, the field keeps its current value, such as bCond's default of
        ' 2.
        Dim qNomi = (From i In Enumerable.Range(0, DR.FieldCount) Select DR.GetName(i)).ToHashSet
        If qNomi.Contains("bCondInt") Then bCond = DR("bCondInt")
        If qNomi.Contains("nota") Then Nota = DR("nota").ToString
        If qNomi.Contains("bIso") Then BIso = Convert.ToBoolean(DR("bIso"))
    End Sub
    Public Overrides Sub Apri(cnn As SQLiteConnection, tabella As String, tabMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        MyBase.Apri(cnn, tabella, tabMat, ID, IDpar, "")
        CondSup.Apri(cnn, IDpar)
        ' Keeps CondSup's orientation equal to mOrient, as in the OleDb overload.
        CondSup.Orient = mOrient
        CondEsterne.Apri(cnn, IDpar)
        Sostenib.Apri(cnn, IDpar)
        Using cmd As New SQLiteCommand("SELECT * FROM ponti WHERE IDpar=@IDpar ORDER BY ID", cnn)
            ' Binds IDpar as a command parameter.
            cmd.Parameters.AddWithValue("@IDpar", IDpar)
            ApriPonti(cmd)
        End Using
    End Sub
    Public Overrides Sub Salva(cnn As OleDb.OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        ' Runs after the base save. The UPDATE below changes only an existing row that matches
        ' both ID and IDpar.
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Dim txtSq = $"UPDATE {tabella} SET bCondInt=@bCondInt, nota=@nota, bIso=@bIso WHERE ID=@ID AND IDpar=@IDpar"
        Using cmd As New OleDb.OleDbCommand(txtSq, cnn)
            ' OleDb binds parameters by position, not by name, so the order of these AddWithValue
            ' calls must match the order of the placeholders in txtSq.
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
        ' Sustainability data is written only when GWP is above zero.
        If Sostenib.GWP > 0 Then Sostenib.Salva(cnn, IDpar)
        Dim np As Integer = 0
        For Each pg In Ponti
            np += 1
            ' Passes each joint its 1-based position in the list as the second argument.
            pg.Salva(cnn, np, 0, "ponti", IDpar)
        Next
    End Sub
    Public Overrides Sub Salva(cnn As SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Using Q As New SQLiteCommand("", cnn)
        Try
            ' If the update fails, for example because the column does not exist, the handler adds
            ' the column with default 0 and retries. A failure of the retry is shown to the user
            ' in a message box.
            Q.CommandText = $"UPDATE {tabella} SET bCondInt={bCond} WHERE ID={ID} AND IDpar={IDpar}"
            Q.ExecuteNonQuery()
        Catch
            Try
                Q.CommandText = $"ALTER TABLE {tabella} ADD bCondInt TINYINT DEFAULT 0"
                Q.ExecuteNonQuery()
                Q.CommandText = $"UPDATE {tabella} SET bCondInt={bCond} WHERE ID={ID} AND IDpar={IDpar}"
                Q.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Try
        ' Same add-column-and-retry pattern for nota. The parameter is cleared before ALTER TABLE
        ' and re-added for the retry. A second failure is shown to the user.
        Try
            Q.Parameters.AddWithValue("@nota", If(Nota, ""))
            Q.CommandText = $"UPDATE {tabella} SET nota=@nota WHERE ID={ID} AND IDpar={IDpar}"
            Q.ExecuteNonQuery()
        Catch
            Try
                Q.Parameters.Clear()
                Q.CommandText = $"ALTER TABLE {tabella} ADD nota VARCHAR(255)"
                Q.ExecuteNonQuery()
                Q.Parameters.AddWithValue("@nota", If(Nota, ""))
                Q.CommandText = $"UPDATE {tabella} SET nota=@nota WHERE ID={ID} AND IDpar={IDpar}"
                Q.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Try
        End Using
        ' Insulation flag and the conditions that Apri reads back; rows of an overwritten structure are replaced.
        Using cmd = Comando(cnn, $"UPDATE {tabella} SET bIso=@bIso WHERE ID=@ID AND IDpar=@IDpar; DELETE FROM condSup WHERE IDpar=@IDpar; " &
                            "DELETE FROM condEsterne WHERE IDpar=@IDpar; DELETE FROM condEstMis WHERE IDpar=@IDpar", BIso, ID, IDpar)
            cmd.ExecuteNonQuery()
        End Using
        ' Runs after the DELETE statements, so the condition rows written here replace those
        ' removed for this IDpar.
        CondSup.Salva(cnn, IDpar)
        CondEsterne.Salva(cnn, IDpar)
    End Sub
End Class
