' Stand-in for System.Data.OleDb (Jet/ACE is not on this machine): OleDbConnection, OleDbTransaction and OleDbSchemaGuid, opening every "Access" file as a SQLite file through System.Data.SQLite.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private mConnStr As String = ""
        Private mInner As SQLiteConnection
        Friend CurrentTransaction As OleDbTransaction

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            mConnStr = If(connectionString, "")
        End Sub

        ''' <summary>Any OleDb connection string: only Data Source is read (Provider, passwords... are ignored).</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return mConnStr
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection must be closed to change its ConnectionString.")
                mConnStr = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder
                b.ConnectionString = mConnStr
                For Each key In {"Data Source", "DataSource", "Dbq"}
                    If b.ContainsKey(key) Then Return CStr(b(key))
                Next
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports the SQLite library's version in this stub, where OleDb reports the
                ' version of its provider.
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(mInner Is Nothing, ConnectionState.Closed, mInner.State)
            End Get
        End Property

        ''' <summary>The open SQLite connection; throws like OleDb when the connection is not open.</summary>
        Friend ReadOnly Property Inner As SQLiteConnection
            Get
                If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
                Return mInner
            End Get
        End Property

        Public Overrides Sub Open()
            If mInner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim path As String = FindFile(DataSource)
            ' Like Jet, a missing file is an error rather than a new empty database.
            If Not File.Exists(path) Then Throw New FileNotFoundException("Could not find file '" & DataSource & "'.", path)
            Dim c As New SQLiteConnection(New SQLiteConnectionStringBuilder With {.DataSource = path, .FailIfMissing = True}.ConnectionString)
            c.Open()
            mInner = c
        End Sub

        Public Overrides Sub Close()
            CurrentTransaction = Nothing
            If mInner IsNot Nothing Then
                mInner.Dispose()
                mInner = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Always throws in this stub, unlike OleDb, which passes the new database to the provider.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.Unspecified)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            If CurrentTransaction IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            ' The requested isolation level is only recorded on the wrapper: the SQLite
            ' transaction is begun without it, unlike OleDb, which hands the level to the
            ' provider.
            CurrentTransaction = New OleDbTransaction(Me, Inner.BeginTransaction(), isolationLevel)
            Return CurrentTransaction
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ''' <summary>
        ''' Columns (restrictions: catalog, schema, table, column) and Tables (catalog, schema, table,
        ''' type) with the OleDb column names; DATA_TYPE holds the OleDbType number. Names match
        ''' without regard to case, as in Jet.
        ''' </summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim r = Function(k As Integer) As String
                        If restrictions Is Nothing OrElse k >= restrictions.Length OrElse restrictions(k) Is Nothing OrElse IsDBNull(restrictions(k)) Then Return Nothing
                        Return restrictions(k).ToString
                    End Function
            Dim fits = Function(value As String, k As Integer) r(k) Is Nothing OrElse String.Equals(r(k), value, StringComparison.OrdinalIgnoreCase)

            Dim tables As New List(Of String())
            Using cmd As New SQLiteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') ORDER BY name", Inner)
                Using rd = cmd.ExecuteReader
                    While rd.Read
                        Dim name As String = rd.GetString(0)
                        Dim type As String = If(name.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase), "SYSTEM TABLE", If(rd.GetString(1) = "view", "VIEW", "TABLE"))
                        tables.Add({name, type})
                    End While
                End Using
            End Using

            ' Only a subset of the columns OleDb returns for these schemas is built: columns such
            ' as TABLE_GUID and DATE_CREATED, and CHARACTER_MAXIMUM_LENGTH or NUMERIC_PRECISION
            ' for Columns, are absent here.
            Dim dt As New DataTable(If(schema = OleDbSchemaGuid.Tables, "Tables", "Columns"))
            dt.Columns.Add("TABLE_CATALOG", GetType(String))
            dt.Columns.Add("TABLE_SCHEMA", GetType(String))
            dt.Columns.Add("TABLE_NAME", GetType(String))
            If schema = OleDbSchemaGuid.Tables Then
                dt.Columns.Add("TABLE_TYPE", GetType(String))
                dt.Columns.Add("DESCRIPTION", GetType(String))
                For Each t In tables
                    If fits(t(0), 2) AndAlso fits(t(1), 3) Then dt.Rows.Add(Nothing, Nothing, t(0), t(1), Nothing)
                Next
                Return dt
            End If
            If schema <> OleDbSchemaGuid.Columns Then Throw New NotSupportedException("Only OleDbSchemaGuid.Columns and Tables are available.")

            dt.Columns.Add("COLUMN_NAME", GetType(String))
            dt.Columns.Add("ORDINAL_POSITION", GetType(Long))
            dt.Columns.Add("COLUMN_HASDEFAULT", GetType(Boolean))
            dt.Columns.Add("COLUMN_DEFAULT", GetType(String))
            dt.Columns.Add("IS_NULLABLE", GetType(Boolean))
            dt.Columns.Add("DATA_TYPE", GetType(Integer))
            dt.Columns.Add("DESCRIPTION", GetType(String))
            For Each t In tables.Where(Function(x) fits(x(0), 2))
                Using cmd As New SQLiteCommand("PRAGMA table_info(""" & t(0).Replace("""", """""") & """)", Inner)
                    Using rd = cmd.ExecuteReader
                        While rd.Read
                            Dim col As String = rd("name").ToString
                            If Not fits(col, 3) Then Continue While
                            Dim def As Object = rd("dflt_value")
                            dt.Rows.Add(Nothing, Nothing, t(0), col, CLng(rd("cid")) + 1, Not IsDBNull(def),
                                        If(IsDBNull(def), Nothing, def.ToString), CLng(rd("notnull")) = 0 AndAlso CLng(rd("pk")) = 0,
                                        OleDbTypeOf(rd("type").ToString), Nothing)
                        End While
                    End Using
                End Using
            Next
            Return dt
        End Function

        ''' <summary>The OleDbType number Jet would report for a declared column type.</summary>
        Private Shared Function OleDbTypeOf(declared As String) As Integer
            Dim t As String = declared.ToUpperInvariant
            If t.Contains("TINYINT") OrElse t = "BYTE" Then Return 17
            If t.Contains("SMALLINT") Then Return 2
            If t.Contains("INT") OrElse t = "LONG" OrElse t = "COUNTER" OrElse t = "AUTOINCREMENT" Then Return 3
            If t.Contains("DOUB") OrElse t.Contains("FLOA") OrElse t.Contains("REAL") Then Return 5
            If t = "SINGLE" Then Return 4
            If t.Contains("BIT") OrElse t.Contains("BOOL") OrElse t = "YESNO" OrElse t = "LOGICAL" Then Return 11
            If t.Contains("DATE") OrElse t.Contains("TIME") Then Return 7
            If t.Contains("CURRENCY") OrElse t.Contains("MONEY") Then Return 6
            If t.Contains("DECIMAL") OrElse t.Contains("NUMERIC") Then Return 131
            If t.Contains("BLOB") OrElse t.Contains("BINARY") Then Return 128
            Return 130
        End Function

        ''' <summary>
        ''' The program writes Windows paths; outside Windows backslashes become slashes and, when
        ''' the path does not exist as written, each part is looked up without regard to case.
        ''' </summary>
        Private Shared Function FindFile(path As String) As String
            If IO.Path.DirectorySeparatorChar = "\"c OrElse String.IsNullOrEmpty(path) Then Return path
            path = path.Replace("\"c, "/"c)
            If File.Exists(path) Then Return path
            Dim full As String = IO.Path.GetFullPath(path)
            Dim found As String = "/"
            For Each part In full.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim exact As String = IO.Path.Combine(found, part)
                If File.Exists(exact) OrElse Directory.Exists(exact) Then
                    found = exact
                ElseIf Directory.Exists(found) Then
                    Dim m = Directory.EnumerateFileSystemEntries(found).FirstOrDefault(Function(e) String.Equals(IO.Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase))
                    If m Is Nothing Then Return path
                    found = m
                Else
                    Return path
                End If
            Next
            Return found
        End Function

    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly mConn As OleDbConnection
        Private ReadOnly mLevel As IsolationLevel
        Friend ReadOnly Inner As SQLiteTransaction

        Friend Sub New(conn As OleDbConnection, inner As SQLiteTransaction, level As IsolationLevel)
            mConn = conn
            Me.Inner = inner
            mLevel = If(level = IsolationLevel.Unspecified, IsolationLevel.ReadCommitted, level)
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return If(Inner.Connection Is Nothing, Nothing, mConn)
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return mLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
            Done()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
            Done()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Inner.Dispose()
                Done()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Done()
            If mConn.CurrentTransaction Is Me Then mConn.CurrentTransaction = Nothing
        End Sub

    End Class

    ''' <summary>
    ''' Holds only the Tables and Columns GUIDs, of the many schema GUIDs that OleDb's class offers.
    ''' </summary>
    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As Guid = New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

End Namespace
