Imports System.Data.SQLite

''' <summary>
''' Dati ambientali di un materiale (EPD, UNI EN 15804): valori degli indicatori per modulo del ciclo
''' di vita, riferiti all'unità dichiarata.
''' </summary>
Public Class ClsMatSost
    ''' <summary>Moduli: intestazione, fase, descrizione. Riga 0 = somma di 1..3, riga 6 = somma di 7..13.</summary>
    Public ReadOnly Moduli As New List(Of Tuple(Of String, String, String)) From {
        Tuple.Create("A1-A3", "Produzione", "Prodotto (A1-A3)"),
        Tuple.Create("A1", "Produzione", "Materie prime"),
        Tuple.Create("A2", "Produzione", "Trasporto"),
        Tuple.Create("A3", "Produzione", "Fabbricazione"),
        Tuple.Create("A4", "Costruzione", "Trasporto in cantiere"),
        Tuple.Create("A5", "Costruzione", "Installazione"),
        Tuple.Create("B1-B7", "Uso", "Uso (B1-B7)"),
        Tuple.Create("B1", "Uso", "Uso"),
        Tuple.Create("B2", "Uso", "Manutenzione"),
        Tuple.Create("B3", "Uso", "Riparazione"),
        Tuple.Create("B4", "Uso", "Sostituzione"),
        Tuple.Create("B5", "Uso", "Ristrutturazione"),
        Tuple.Create("B6", "Uso", "Consumo di energia"),
        Tuple.Create("B7", "Uso", "Consumo di acqua"),
        Tuple.Create("C1", "Fine vita", "Demolizione"),
        Tuple.Create("C2", "Fine vita", "Trasporto"),
        Tuple.Create("C3", "Fine vita", "Trattamento dei rifiuti"),
        Tuple.Create("C4", "Fine vita", "Smaltimento"),
        Tuple.Create("D", "Oltre il ciclo di vita", "Riuso, recupero, riciclo")}
    ''' <summary>Indicatori: categoria, descrizione, simbolo, unità. Indice 0 = GWP.</summary>
    Public ReadOnly Indicatori As New List(Of Tuple(Of String, String, String, String)) From {
        Tuple.Create("Impatto ambientale", "Potenziale di riscaldamento globale", "GWP", "kg CO₂ eq"),
        Tuple.Create("Impatto ambientale", "Potenziale di riduzione dell'ozono", "ODP", "kg CFC-11 eq"),
        Tuple.Create("Impatto ambientale", "Potenziale di acidificazione", "AP", "mol H⁺ eq"),
        Tuple.Create("Impatto ambientale", "Potenziale di eutrofizzazione", "EP", "kg P eq"),
        Tuple.Create("Impatto ambientale", "Formazione di ozono fotochimico", "POCP", "kg NMVOC eq"),
        Tuple.Create("Impatto ambientale", "Esaurimento risorse abiotiche - minerali e metalli", "ADPE", "kg Sb eq"),
        Tuple.Create("Impatto ambientale", "Esaurimento risorse abiotiche - combustibili fossili", "ADPF", "MJ"),
        Tuple.Create("Uso di risorse", "Energia primaria rinnovabile totale", "PERT", "MJ"),
        Tuple.Create("Uso di risorse", "Energia primaria non rinnovabile totale", "PENRT", "MJ"),
        Tuple.Create("Uso di risorse", "Uso netto di acqua dolce", "FW", "m³")}
    ''' <summary>
    ''' One flag per module, where 1 means included. Field initializers run in declaration order, so
    ''' Moduli already exists when its Count sizes this array.
    ''' </summary>
    Public Bmoduli(Moduli.Count - 1) As Byte
    ''' <summary>
    ''' One flag per indicator, sized from Indicatori in the same way.
    ''' </summary>
    Public Bindicatori(Indicatori.Count - 1) As Byte
    ''' <summary>Valori(indicatore, modulo) per unità dichiarata.</summary>
    Public Valori(Indicatori.Count - 1, Moduli.Count - 1) As Double
    ''' <summary>Unità dichiarata: 1 resistenza [m²K/W], 2 volume [m³], 3 area [m²].</summary>
    Public TipoUnitDich As Byte = 2
    ''' <summary>
    ''' Quantity of the declared unit that Valori refer to. IndicatoreTot divides by it.
    ''' </summary>
    Public ValUnitDich As Double = 1
    ''' <summary>Strato aggiunto (intervento), contato nel bilancio di ClsSostenib.</summary>
    Public Bagg As Boolean

    ''' <summary>
    ''' By default only the aggregate A1-A3 row and every indicator are selected. Its parts A1..A3
    ''' stay off, so they are not counted twice.
    ''' </summary>
    Public Sub New()
        Bmoduli(0) = 1
        For i = 0 To Bindicatori.Length - 1
            Bindicatori(i) = 1
        Next
    End Sub

    ''' <summary>Indicatore ind per m² di uno strato di resistenza R e spessore d, sui moduli scelti.</summary>
    Public Function IndicatoreTot(ind As Integer, R As Double, d As Double) As Double
        ' Guards against division by zero.
        If ValUnitDich = 0 Then Return 0
        ' Choose is 1-based: 1 gives R, 2 gives d and 3 gives 1. Any other TipoUnitDich returns
        ' Nothing, which converts to 0, so the result is 0.
        Dim q As Double = Choose(TipoUnitDich, R, d, 1.0)
        Dim s As Double = 0
        For m = 0 To Moduli.Count - 1
            ' Sums only the selected modules. Selecting an aggregate row together with its parts
            ' counts them twice.
            If Bmoduli(m) = 1 Then s += Valori(ind, m)
        Next
        ' Example: volume unit, ValUnitDich = 1 m³, GWP A1-A3 = 200 and d = 0.1 m give 200·0.1/1 =
        ' 20 kg CO₂ eq per m².
        Return s * q / ValUnitDich
    End Function

    ''' <summary>Righe del materiale IDmat nelle tabelle matSost (unità dichiarata, moduli e indicatori scelti) e matSostVal (valori).</summary>
    Friend Sub Salva(cnn As SQLiteConnection, tr As SQLiteTransaction, IDmat As Integer)
        ' Deleting before inserting lets repeated saves replace the nr 0 rows. Everything runs in
        ' the caller's transaction, so it commits or rolls back with the material.
        Using cmd As New SQLiteCommand("DELETE FROM matSost WHERE IDmat=@IDmat AND nr=0", cnn, tr)
            cmd.Parameters.AddWithValue("@IDmat", IDmat)
            cmd.ExecuteNonQuery()
            ' The same command is reused, and its @IDmat parameter stays bound.
            cmd.CommandText = "DELETE FROM matSostVal WHERE IDmat=@IDmat AND nr=0"
            cmd.ExecuteNonQuery()
            ' Only the new parameters are added after @IDmat.
            cmd.CommandText = "INSERT INTO matSost (IDmat, nr, tipoUnitDich, valUnitDich, bAgg, bModuli, bIndicatori) VALUES (@IDmat, 0, @tipo, @val, @bAgg, @bMod, @bInd)"
            cmd.Parameters.AddWithValue("@tipo", TipoUnitDich)
            cmd.Parameters.AddWithValue("@val", ValUnitDich)
            cmd.Parameters.AddWithValue("@bAgg", If(Bagg, 1, 0))
            ' Each flag becomes one digit, for example "1000…". Apri reads them back one character
            ' each, so every flag must stay a single digit.
            cmd.Parameters.AddWithValue("@bMod", String.Concat(Bmoduli))
            cmd.Parameters.AddWithValue("@bInd", String.Concat(Bindicatori))
            cmd.ExecuteNonQuery()
        End Using
        ' Un valore per indicatore e modulo (indici come indicatoriLCA.ID e moduliLCA.ID); gli zeri non si scrivono.
        Using cmd As New SQLiteCommand("INSERT INTO matSostVal (IDmat, nr, indicatore, modulo, valore) VALUES (@IDmat, 0, @ind, @mod, @v)", cnn, tr)
            For i As Integer = 0 To Indicatori.Count - 1
                For m As Integer = 0 To Moduli.Count - 1
                    ' Zero cells are not written. Apri leaves unlisted cells at their initial 0,
                    ' so a save and reload gives the same matrix.
                    If Valori(i, m) = 0 Then Continue For
                    ' Parameters are rebuilt for each inserted row.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@IDmat", IDmat)
                    cmd.Parameters.AddWithValue("@ind", i)
                    cmd.Parameters.AddWithValue("@mod", m)
                    cmd.Parameters.AddWithValue("@v", Valori(i, m))
                    cmd.ExecuteNonQuery()
                Next
            Next
        End Using
    End Sub

    ''' <summary>Legge da cnn (l'archivio del materiale) le righe che Salva scrive per il materiale IDmat; senza righe restano i valori di partenza.</summary>
    Friend Sub Apri(cnn As IDbConnection, IDmat As Integer)
        Using cmd = Comando(cnn, "SELECT tipoUnitDich, valUnitDich, bAgg, bModuli, bIndicatori FROM matSost WHERE IDmat=@IDmat AND nr=0", IDmat)
            Using DR = cmd.ExecuteReader
                ' With no header row, the defaults remain and the values query is skipped as well.
                If Not DR.Read Then Exit Sub
                TipoUnitDich = CByte(DR("tipoUnitDich")) : ValUnitDich = CDbl(DR("valUnitDich")) : Bagg = CInt(DR("bAgg")) = 1
                Dim bMod As String = DR("bModuli").ToString, bInd As String = DR("bIndicatori").ToString
                ' A shorter flag string leaves the trailing flags at their defaults, and extra
                ' characters are ignored. A non-digit character makes CByte fail.
                For i As Integer = 0 To Math.Min(bMod.Length, Bmoduli.Length) - 1 : Bmoduli(i) = CByte(CStr(bMod(i))) : Next
                For i As Integer = 0 To Math.Min(bInd.Length, Bindicatori.Length) - 1 : Bindicatori(i) = CByte(CStr(bInd(i))) : Next
            End Using
            ' The command is reused with the same @IDmat binding.
            cmd.CommandText = "SELECT indicatore, modulo, valore FROM matSostVal WHERE IDmat=@IDmat AND nr=0"
            Using DR = cmd.ExecuteReader
                While DR.Read
                    ' Stored indices address the matrix directly, so they must lie within the
                    ' Indicatori and Moduli ranges.
                    Valori(CInt(DR("indicatore")), CInt(DR("modulo"))) = CDbl(DR("valore"))
                End While
            End Using
        End Using
    End Sub

    Public Function Clone() As ClsMatSost
        ' MemberwiseClone shares the arrays. These are then replaced with copies, so edits to the
        ' clone do not reach the original. The read-only Moduli and Indicatori lists stay shared.
        Dim cp As ClsMatSost = MemberwiseClone()
        cp.Bmoduli = Bmoduli.ToArray
        cp.Bindicatori = Bindicatori.ToArray
        cp.Valori = Valori.Clone
        Return cp
    End Function
End Class
