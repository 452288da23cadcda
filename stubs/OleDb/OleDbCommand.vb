' Stand-in for System.Data.OleDb (Jet/ACE is not on this machine): OleDbCommand, OleDbParameter and OleDbParameterCollection, running the translated Jet SQL on System.Data.SQLite with parameters bound by position.
Imports System.Collections
Imports System.Data.Common
Imports System.Data.SQLite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private mText As String = ""
        Private mConn As OleDbConnection
        Private mTx As OleDbTransaction
        Private ReadOnly mParams As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            mConn = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            CommandText = cmdText
            mConn = connection
            mTx = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConn
            End Get
            Set(value As OleDbConnection)
                mConn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConn
            End Get
            Set(value As DbConnection)
                mConn = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return mTx
            End Get
            Set(value As OleDbTransaction)
                mTx = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mTx
            End Get
            Set(value As DbTransaction)
                mTx = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        ''' <summary>
        ''' Does nothing in this stub, unlike OleDb, which asks the provider to cancel a command
        ''' that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, unlike OleDb, which prepares the command on the provider and
        ''' first checks for an open connection.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim cmd As SQLiteCommand = ToSQLite()
            Try
                Return New OleDbDataReader(cmd.ExecuteReader(behavior), cmd)
            Catch
                cmd.Dispose()
                Throw
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = ToSQLite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Through the reader, so that the value has the type a reader gives (INTEGER as Int32).</summary>
        Public Overrides Function ExecuteScalar() As Object
            Using rd = ExecuteReader()
                Return If(rd.Read AndAlso rd.FieldCount > 0, rd.GetValue(0), Nothing)
            End Using
        End Function

        ''' <summary>
        ''' The SQLite command for this one execution. The k-th placeholder takes the k-th parameter;
        ''' when there are fewer parameters than placeholders, a repeated @name takes the parameter of
        ''' its first appearance, as in Jet.
        ''' </summary>
        Private Function ToSQLite() As SQLiteCommand
            If mConn Is Nothing Then Throw New InvalidOperationException("The command has no Connection.")
            Dim names As New List(Of String)
            Dim sql As String = If(CommandType = CommandType.TableDirect, "SELECT * FROM [" & mText & "]", mText)
            sql = JetSql.Translate(sql, names)
            Dim cmd As New SQLiteCommand(sql, mConn.Inner)
            ' Falls back to the connection's open transaction when Transaction is not set, unlike
            ' OleDb, which throws if a connection with a pending transaction runs a command whose
            ' Transaction is unset.
            Dim tx As OleDbTransaction = If(mTx, mConn.CurrentTransaction)
            If tx IsNot Nothing AndAlso tx.Connection IsNot Nothing Then cmd.Transaction = tx.Inner
            cmd.CommandTimeout = CommandTimeout

            Dim distinct As List(Of String) = Nothing
            If mParams.Count < names.Count Then
                distinct = New List(Of String)
                For k = 0 To names.Count - 1
                    distinct.Add(If(names(k) Is Nothing, "?" & k, names(k).ToUpperInvariant))
                Next
                distinct = distinct.Distinct.ToList
            End If
            For k = 0 To names.Count - 1
                Dim index As Integer = If(distinct Is Nothing, k, distinct.IndexOf(If(names(k) Is Nothing, "?" & k, names(k).ToUpperInvariant)))
                If index >= mParams.Count Then
                    cmd.Dispose()
                    Throw New InvalidOperationException("No value given for one or more required parameters.")
                End If
                Dim v As Object = mParams(index).Value
                If v Is Nothing Then v = DBNull.Value
                If TypeOf v Is [Enum] Then v = Convert.ChangeType(v, [Enum].GetUnderlyingType(v.GetType))
                cmd.Parameters.Add(New SQLiteParameter("@p" & k, v))
            Next
            Return cmd
        End Function

    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

    End Class

    ''' <summary>Parameters in the order they were added: that order, not the names, decides what each placeholder gets.</summary>
    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mList As New List(Of OleDbParameter)

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Adds with no checks in this stub, unlike OleDb, which refuses Nothing and a parameter
        ''' already held by a collection.
        ''' </summary>
        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            mList.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            mList.Add(DirectCast(value, OleDbParameter))
            Return mList.Count - 1
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            mList.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return mList.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(mList, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mList.GetEnumerator
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return mList(index)
        End Function

        ''' <summary>
        ''' An unknown name gives ArgumentOutOfRangeException from the list lookup at index -1 here,
        ''' where OleDb throws IndexOutOfRangeException.
        ''' </summary>
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return mList(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return mList.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return mList.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            mList.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            mList.Remove(TryCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            mList.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            mList.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            mList(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            mList(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return DirectCast(mList, ICollection).SyncRoot
            End Get
        End Property

    End Class

End Namespace
