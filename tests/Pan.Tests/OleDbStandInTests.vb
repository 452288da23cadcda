Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' The OleDb stand-in (stubs/OleDb), reached as the program reaches it: this file compiles against
''' the real System.Data.OleDb API and the build retargets it. Each test runs the SQL forms the
''' program writes on its OleDb connections, on a SQLite file in a temporary folder.
''' </summary>
Public Class OleDbStandInTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID-named folder for each test instance keeps runs from sharing a database file.
    ''' Dispose removes the folder afterwards.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "PanOleDb" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The file is named .mdb but holds a SQLite database. The IIF test also builds a second
    ''' connection string from it.
    ''' </summary>
    Private ReadOnly dbFile As String
    ''' <summary>
    ''' The connection is opened in the constructor and stays open for the tests. The DataAdapter
    ''' test closes it and reopens it. It is disposed before the folder is deleted.
    ''' </summary>
    Private ReadOnly cnn As OleDbConnection

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' An empty file is an empty SQLite database.
        dbFile = Path.Combine(dir, "archivio.mdb")
        ' The file has to exist before Open, because opening a missing file throws, as the
        ' connection test checks.
        File.WriteAllBytes(dbFile, New Byte() {})
        cnn = New OleDbConnection(ConnStr(dbFile))
        cnn.Open()
        ' The fixture holds 3 provinces, 3 comuni (two with sigla TO) and 2 materials. Later
        ' assertions depend on these counts. The '&' in 'Malta & intonaco' sits inside a literal
        ' so the concatenation test can check that it is left alone.
        Exec("CREATE TABLE prov (ID INTEGER, sigla VARCHAR(2), prov VARCHAR(50))",
             "INSERT INTO prov VALUES (1, 'TO', 'Torino')",
             "INSERT INTO prov VALUES (2, 'MI', 'Milano')",
             "INSERT INTO prov VALUES (3, 'RM', 'Roma')",
             "CREATE TABLE comuni (ID INTEGER, sigla VARCHAR(2), comune VARCHAR(50))",
             "INSERT INTO comuni VALUES (10, 'TO', 'Moncalieri')",
             "INSERT INTO comuni VALUES (11, 'TO', 'Chieri')",
             "INSERT INTO comuni VALUES (12, 'MI', 'Monza')",
             "CREATE TABLE materiali (ID INTEGER, descr VARCHAR(255), lambda DOUBLE, cat VARCHAR(10))",
             "INSERT INTO materiali VALUES (1, 'Laterizio', 0.36, 'MUR')",
             "INSERT INTO materiali VALUES (2, 'Malta & intonaco', 0.9, 'INT')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is released first so the file is not held open when the folder and its
        ' contents are deleted.
        cnn.Dispose()
        Directory.Delete(dir, True)
    End Sub

    Private Shared Function ConnStr(file As String) As String
        ' Only Data Source varies between calls. The provider and password parts must still be
        ' accepted by Open.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Jet OLEDB:Database Password=segreta;"
    End Function

    ''' <summary>
    ''' One command is reused by swapping CommandText. Statements run in order, and a failing one
    ''' throws and skips the rest.
    ''' </summary>
    Private Sub Exec(ParamArray sql As String())
        Using cmd As New OleDbCommand("", cnn)
            For Each s In sql
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The first column of the first row comes back as a raw Object. Callers either convert it or
    ''' assert its exact type.
    ''' </summary>
    Private Function Scalar(sql As String) As Object
        Using cmd As New OleDbCommand(sql, cnn)
            Return cmd.ExecuteScalar
        End Using
    End Function

    <Fact>
    Public Sub Connection_OpensTheDataSourceAsSQLite()
        ' A Windows path in another case (the program writes backslashes) finds the same file.
        Dim winPath As String = Path.Combine(dir, "ARCHIVIO.MDB").Replace("/", "\")
        ' Backslashes and an upper-case name must still reach archivio.mdb. The count of 3
        ' provinces proves it is the same file, with its fixture data.
        Using c As New OleDbConnection(ConnStr(winPath))
            Assert.Equal(ConnectionState.Closed, c.State)
            c.Open()
            Assert.Equal(ConnectionState.Open, c.State)
            Assert.Equal(3, Convert.ToInt32(New OleDbCommand("SELECT COUNT(*) FROM prov", c).ExecuteScalar))
            c.Close()
            Assert.Equal(ConnectionState.Closed, c.State)
        End Using

        ' As with Jet, a missing file is an error, not a new database.
        Using c As New OleDbConnection(ConnStr(Path.Combine(dir, "manca.mdb")))
            ' ThrowsAny checks only that Open fails, not with which exception. The next assertion
            ' confirms that no file was created.
            Assert.ThrowsAny(Of Exception)(Sub() c.Open())
        End Using
        Assert.False(File.Exists(Path.Combine(dir, "manca.mdb")))
    End Sub

    <Fact>
    Public Sub Ddl_JetTypesAndSchemaTable()
        ' ClsSostenib.CreaTab, FrmCp and FrmImporta, as written there.
        Exec("CREATE TABLE sostenib (
        IDpar INT DEFAULT 0,
        Ti DOUBLE DEFAULT 20, 
        eta DOUBLE DEFAULT 0.8,
        indCombust INTEGER DEFAULT 0,
        oreRisc INTEGER DEFAULT 24)",
             "CREATE TABLE cp (IDcurva INTEGER DEFAULT 0, T DOUBLE DEFAULT 0, Cp DOUBLE DEFAULT 0, CpDec DOUBLE DEFAULT 0)",
             "CREATE TABLE pareti (ID INTEGER, IDpar INTEGER, bCondInt TINYINT DEFAULT 0, nota VARCHAR(255), bIso BIT)",
             "INSERT INTO sostenib (IDpar, Ti, eta,indCombust, oreRisc) VALUES (1,20.5, 0.8,2, 24)")

        ' Restrictions follow the order catalog, schema, table, column. Asking for column nr of
        ' materiali gives 0 rows before the ALTER and 1 after, which is how a caller can tell
        ' whether a column exists.
        Dim restr As Object() = {Nothing, Nothing, "materiali", "nr"}
        Assert.Equal(0, cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, restr).Rows.Count)
        ' Existing rows are set to 0 explicitly after the column is added.
        Exec("ALTER TABLE materiali ADD nr INTEGER DEFAULT 0", "UPDATE materiali SET nr=0")
        Assert.Equal(1, cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, restr).Rows.Count)

        ' The upper-case table restriction still matches sostenib. TABLE_NAME comes back in the
        ' case used at creation, and columns come in CREATE TABLE order.
        Dim cols As DataTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "SOSTENIB", Nothing})
        Assert.Equal({"IDpar", "Ti", "eta", "indCombust", "oreRisc"}, cols.Rows.Cast(Of DataRow).Select(Function(r) r("COLUMN_NAME").ToString).ToArray)
        Assert.All(cols.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("sostenib", r("TABLE_NAME")))
        ' OleDbType: Integer 3, Double 5.
        Assert.Equal({3, 5, 5, 3, 3}, cols.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("DATA_TYPE"))).ToArray)

        ' The fourth restriction, "TABLE", filters by table type.
        Dim tabs As DataTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Assert.Contains("cp", tabs.Rows.Cast(Of DataRow).Select(Function(r) r("TABLE_NAME").ToString))

        ' The values are compared as boxed objects, so Ti and eta must come back as Double, not
        ' Single or Decimal.
        Using rd = New OleDbCommand("SELECT * FROM sostenib", cnn).ExecuteReader
            Assert.True(rd.Read)
            Assert.Equal(20.5, rd("Ti"))
            Assert.Equal(0.8, rd("eta"))
            ' Jet's INTEGER is Int32.
            Assert.IsType(Of Integer)(rd("indCombust"))
        End Using
    End Sub

    <Fact>
    Public Sub Parameters_AreBoundByPosition()
        ' ClsParetePan.Salva: @names in the order of the placeholders, values of several types.
        Exec("CREATE TABLE pareti (ID INTEGER, IDpar INTEGER, bCondInt TINYINT DEFAULT 0, nota VARCHAR(255), bIso BIT)",
             "INSERT INTO pareti (ID, IDpar) VALUES (0, 1)")
        ' Binding is positional, so the values must be added in the same order as the
        ' placeholders.
        Using cmd As New OleDbCommand("UPDATE pareti SET bCondInt=@bCondInt, nota=@nota, bIso=@bIso WHERE ID=@ID AND IDpar=@IDpar", cnn)
            With cmd.Parameters
                ' The values cover Byte, String, Boolean and Integer. The quotes in the note would
                ' break the statement if the value were pasted into the SQL text.
                .AddWithValue("@bCondInt", CByte(2))
                .AddWithValue("@nota", "nota 'tra' apici")
                .AddWithValue("@bIso", True)
                .AddWithValue("@ID", 0)
                .AddWithValue("@IDpar", 1)
            End With
            ' ExecuteNonQuery returns the number of affected rows: the one row with ID 0 and IDpar
            ' 1.
            Assert.Equal(1, cmd.ExecuteNonQuery)
        End Using
        Using rd = New OleDbCommand("SELECT * FROM pareti", cnn).ExecuteReader
            Assert.True(rd.Read)
            ' CInt and Convert.ToBoolean are used because the CLR types of TINYINT and BIT columns
            ' are not asserted.
            Assert.Equal(2, CInt(rd("bCondInt")))
            Assert.Equal("nota 'tra' apici", rd("nota"))
            Assert.True(Convert.ToBoolean(rd("bIso")))
        End Using

        ' Names are ignored: only the order counts. ClsCondEsterne reuses the command after Clear.
        Exec("CREATE TABLE condEstMis (IDpar INTEGER, nr INTEGER, TaeMis DOUBLE)")
        ' The command is built once. The parameter names @a, @b and @c do not match the
        ' placeholders, and the insert succeeds only because order is what counts.
        Dim dbCom As New OleDbCommand("INSERT INTO condEstMis (IDpar, nr, TaeMis) VALUES (@IDpar, @nr, @TaeMis)", cnn)
        Dim dbPars As OleDbParameterCollection = dbCom.Parameters
        For i = 1 To 3
            ' Clear empties the collection so each insert is bound to exactly three values.
            dbPars.Clear()
            dbPars.AddWithValue("@a", 7)
            dbPars.AddWithValue("@b", i)
            dbPars.AddWithValue("@c", i * 1.5)
            dbCom.ExecuteNonQuery()
        Next
        ' Three rows carry IDpar 7. The row with nr 3 holds 3 × 1.5 = 4.5.
        Assert.Equal(3, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM condEstMis WHERE IDpar=7")))
        Assert.Equal(4.5, Convert.ToDouble(Scalar("SELECT TaeMis FROM condEstMis WHERE nr=3")))

        ' FrmApriPar: one unnamed ? added through IDbCommand.
        Dim icmd As IDbCommand = New OleDbCommand
        ' The command is built through IDbCommand, and a nameless parameter from CreateParameter
        ' fills the single ? placeholder.
        icmd.Connection = cnn
        icmd.CommandText = "SELECT * FROM materiali WHERE ID>0 AND descr LIKE ? ORDER BY ID"
        Dim par As IDbDataParameter = icmd.CreateParameter()
        ' '%later%' matches 'Laterizio' despite its capital L, so LIKE is case-insensitive here.
        ' 'Malta & intonaco' does not match, so exactly one row returns.
        par.Value = "%" & "later" & "%"
        icmd.Parameters.Add(par)
        Using rs As IDataReader = icmd.ExecuteReader
            Assert.True(rs.Read)
            Assert.Equal("Laterizio", rs("descr"))
            Assert.False(rs.Read)
        End Using
    End Sub

    <Fact>
    Public Sub Reader_ReadItemGetNameFieldCount()
        Using cmd As New OleDbCommand("SELECT ID, descr, lambda FROM materiali ORDER BY ID", cnn)
            Using DR As OleDbDataReader = cmd.ExecuteReader
                ' HasRows, FieldCount and GetName all work before the first Read.
                Assert.True(DR.HasRows)
                Assert.Equal(3, DR.FieldCount)
                Assert.Equal({"ID", "descr", "lambda"}, Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToArray)
                Assert.True(DR.Read)
                ' The boxed 1 must be an Int32 to equal DR("ID"). DR!lambda is VB's bang access
                ' for DR("lambda").
                Assert.Equal(1, DR("ID"))
                Assert.Equal("Laterizio", DR(1))
                Assert.Equal(0.36, CDbl(DR!lambda))
                Assert.True(DR.Read)
                Assert.False(DR.Read)
                ' After Close, IsClosed is true, and the Using block then disposes an already
                ' closed reader.
                DR.Close()
                Assert.True(DR.IsClosed)
            End Using
        End Using

        ' FrmImportaDB: DataTable.Load over the reader; ExecuteScalar gives Jet's Int32 for INTEGER.
        Dim dt As New DataTable
        Using cmdImp As New OleDbCommand("SELECT * FROM materiali ORDER BY ID", cnn)
            ' DataTable.Load takes its column types from the reader, so ID must arrive as Integer.
            dt.Load(cmdImp.ExecuteReader())
        End Using
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(GetType(Integer), dt.Columns("ID").DataType)
        ' MAX over an INTEGER column must also yield Int32, not Int64.
        Assert.IsType(Of Integer)(Scalar("SELECT MAX(ID) FROM materiali"))
    End Sub

    <Fact>
    Public Sub Transaction_CommittedAndRolledBack()
        Exec("CREATE TABLE prog (descr VARCHAR(255), IDcom INTEGER, bDetr BIT)")

        ' ClsProgPan.Salva: a command made with the transaction, then Commit.
        Dim tr As OleDbTransaction = cnn.BeginTransaction
        ' The command carries the transaction. The Scalar helper builds its own command without
        ' one and sees the row only after Commit.
        Dim cmd As New OleDbCommand("", cnn, tr)
        cmd.CommandText = "INSERT INTO prog (descr, IDcom, bDetr) VALUES (@descr, @IDcom, @bDetr)"
        cmd.Parameters.AddWithValue("@descr", "Progetto")
        cmd.Parameters.AddWithValue("@IDcom", 10)
        cmd.Parameters.AddWithValue("@bDetr", False)
        cmd.ExecuteNonQuery()
        tr.Commit()
        Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM prog")))

        Dim tr2 As OleDbTransaction = cnn.BeginTransaction
        Dim cmd2 As New OleDbCommand("INSERT INTO prog (descr) VALUES ('annullato')", cnn, tr2)
        cmd2.ExecuteNonQuery()
        ' Inside tr2 the uncommitted row is counted (2). After Rollback the count returns to 1.
        Assert.Equal(2, Convert.ToInt32(New OleDbCommand("SELECT COUNT(*) FROM prog", cnn, tr2).ExecuteScalar))
        tr2.Rollback()
        Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM prog")))
    End Sub

    <Fact>
    Public Sub JetSql_ConcatenationTopIifIdentity()
        ' FrmClima.CaricaProv: & joins text; an & inside a literal stays.
        Dim tmp As New DataTable
        ' '&' joins columns and literals, so 'MI' & ' - ' & 'Milano' gives "MI - Milano". Ordering
        ' by prov yields Milano, Roma, Torino.
        Using da As New OleDbDataAdapter("SELECT ID, sigla, prov, (sigla & ' - ' & prov) AS testo FROM prov ORDER BY prov", cnn)
            da.Fill(tmp)
        End Using
        Assert.Equal({"MI - Milano", "RM - Roma", "TO - Torino"}, tmp.Rows.Cast(Of DataRow).Select(Function(r) r("testo").ToString).ToArray)
        ' The '&' inside the quoted literal must stay a character, so the equality finds the one
        ' row.
        Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM materiali WHERE descr = 'Malta & intonaco'")))

        ' FrmImportaDB: TOP inside a subquery, and at the top with ORDER BY.
        Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM (SELECT TOP 1 * FROM [materiali])")))
        ' Names sorted descending are Monza, Moncalieri, Chieri, and TOP 2 keeps the first two.
        Using da As New OleDbDataAdapter("SELECT TOP 2 comune FROM comuni ORDER BY comune DESC", cnn)
            Dim t As New DataTable
            da.Fill(t)
            Assert.Equal({"Monza", "Moncalieri"}, t.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
        End Using

        ' @@IDENTITY: the row just inserted.
        Exec("INSERT INTO materiali (ID, descr) VALUES (3, 'Sughero')")
        ' The row just inserted has ID 3 and is the third row of materiali, so 3 is expected.
        Assert.Equal(3, Convert.ToInt32(Scalar("SELECT @@IDENTITY")))

        ' FrmClima.CaricaLocalita: IIF with a correlated subquery, through the (String, String) adapter.
        Exec("CREATE TABLE localita (IDloc INTEGER, nome VARCHAR(50))",
             "CREATE TABLE datiOrari (IDloc INTEGER, ora INTEGER, T DOUBLE)",
             "INSERT INTO localita VALUES (1, 'Aosta')", "INSERT INTO localita VALUES (2, 'Bari')",
             "INSERT INTO datiOrari VALUES (2, 1, 5.5)")
        Dim loc As New DataTable
        ' The (String, String) constructor takes a connection string, and Fill opens and closes
        ' its own connection. The subquery gives Aosta 0 rows and Bari 1, so sorted by name bOra
        ' is {0, 1}.
        Using da As New OleDbDataAdapter("SELECT L.IDloc, L.nome, IIF((SELECT COUNT(*) FROM datiOrari WHERE IDloc=L.IDloc)>0, 1, 0) AS bOra FROM localita L ORDER BY L.nome", ConnStr(dbFile))
            da.Fill(loc)
            Assert.Equal(ConnectionState.Closed, da.SelectCommand.Connection.State)
        End Using
        Assert.Equal({0, 1}, loc.Rows.Cast(Of DataRow).Select(Function(r) Convert.ToInt32(r("bOra"))).ToArray)
    End Sub

    <Fact>
    Public Sub DataAdapter_FillsDataTableAndDataSet()
        ' FrmClima.CboProv: a closed connection and a parameter on SelectCommand.
        cnn.Close()
        ' A plain command on a closed connection throws, but an adapter does not, as the next Fill
        ' shows.
        Assert.Throws(Of InvalidOperationException)(Sub() Call New OleDbCommand("SELECT 1", cnn).ExecuteScalar())
        Dim tmp As New DataTable
        ' @sigla is bound by position. TO matches Chieri and Moncalieri, and Fill reopens the
        ' closed connection, then closes it again.
        Using da As New OleDbDataAdapter("SELECT ID, comune FROM comuni WHERE sigla=@sigla ORDER BY comune", cnn)
            da.SelectCommand.Parameters.AddWithValue("@sigla", "TO")
            da.Fill(tmp)
        End Using
        Assert.Equal({"Chieri", "Moncalieri"}, tmp.Rows.Cast(Of DataRow).Select(Function(r) r("comune").ToString).ToArray)
        ' The adapter opened and closed it again.
        Assert.Equal(ConnectionState.Closed, cnn.State)

        ' FrmImporta: Fill(DataSet, name) over several tables; a missing table throws.
        cnn.Open()
        Dim ds As New DataSet
        For Each tabNm In {"materiali", "colori"}
            ' colori does not exist, so its Fill throws and the empty Catch swallows the error.
            ' The DataSet then has no table by that name, while materiali has its 2 rows.
            Using da As New OleDbDataAdapter(String.Format("SELECT * FROM {0}", tabNm), cnn)
                Try
                    da.Fill(ds, tabNm)
                Catch
                End Try
            End Using
        Next
        Assert.Equal(2, ds.Tables("materiali").Rows.Count)
        Assert.Null(ds.Tables("colori"))
    End Sub

    <Fact>
    Public Sub SchemaOnly_GetSchemaTable()
        ' FrmImportaDB.CaricaMat: column names without reading rows.
        Using cmd As New OleDbCommand("SELECT TOP 1 * FROM materiali", cnn)
            ' SchemaOnly returns the column layout without rows, so Read is false. The list shows
            ' the fixture's four columns because each test starts from a fresh database.
            Using reader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                Dim schema As DataTable = reader.GetSchemaTable()
                Dim names = schema.Rows.Cast(Of DataRow)().Select(Function(r) r("ColumnName").ToString).ToList
                Assert.Equal({"ID", "descr", "lambda", "cat"}, names)
                Assert.Equal(GetType(Integer), schema.Rows.Cast(Of DataRow)().First(Function(r) r("ColumnName").ToString = "ID")("DataType"))
                Assert.False(reader.Read)
            End Using
        End Using
    End Sub

End Class
