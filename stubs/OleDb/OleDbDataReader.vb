' Stand-in for System.Data.OleDb (Jet/ACE is not on this machine): OleDbDataReader over a System.Data.SQLite reader, giving Jet's Int32 where SQLite gives Int64.
Imports System.Collections
Imports System.Data.Common
Imports System.Data.SQLite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly mInner As SQLiteDataReader
        Private ReadOnly mCmd As SQLiteCommand

        Friend Sub New(inner As SQLiteDataReader, cmd As SQLiteCommand)
            mInner = inner
            mCmd = cmd
        End Sub

        ''' <summary>
        ''' Jet has no 64-bit integer: its INTEGER (Long), COUNT(*) and MAX over a Long are Int32,
        ''' where SQLite gives Int64. Such columns come out as Int32 (a value outside that range stays
        ''' Int64); only a column declared BIGINT keeps Int64.
        ''' </summary>
        Private Function IsJetLong(ordinal As Integer) As Boolean
            Return mInner.GetFieldType(ordinal) Is GetType(Long) AndAlso
                Not mInner.GetDataTypeName(ordinal).ToUpperInvariant.Contains("BIGINT")
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return If(IsJetLong(ordinal), GetType(Integer), mInner.GetFieldType(ordinal))
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim v As Object = mInner.GetValue(ordinal)
            ' A Long within Int32 range comes back as Integer, but a larger one stays Long even
            ' though GetFieldType reports Integer for the column; the real OleDbDataReader gives
            ' no Int64 for a Jet Long.
            If TypeOf v Is Long AndAlso IsJetLong(ordinal) AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As DataTable = mInner.GetSchemaTable
            If t IsNot Nothing AndAlso t.Columns.Contains("DataType") Then
                For i = 0 To t.Rows.Count - 1
                    If IsJetLong(i) Then t.Rows(i)("DataType") = GetType(Integer)
                Next
            End If
            Return t
        End Function

        Public Overrides Sub Close()
            mInner.Close()
            ' Closing also disposes the SQLite command. The real OleDbDataReader's Close leaves
            ' the command to whoever created it.
            mCmd.Dispose()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function Read() As Boolean
            Return mInner.Read
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mInner.NextResult
        End Function

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mInner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mInner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mInner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mInner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mInner.RecordsAffected
            End Get
        End Property

        Public Overrides Function GetName(ordinal As Integer) As String
            Return mInner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return mInner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return mInner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return mInner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            ' These typed getters go through Convert, so a value of another type is coerced. The
            ' real OleDbDataReader throws InvalidCastException when the column's type does not
            ' match.
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return mInner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return mInner.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return mInner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return mInner.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return mInner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return mInner.GetString(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

    End Class

End Namespace
