Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' Percorsi, connessioni agli archivi e progetto corrente, condivisi dal programma e dalla libreria.
''' </summary>
Public Module ZenvozoIO
    Public percorsoAppl As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
    Public percorsoUte As String = ""
    Public percorsoDb As String = ""
    Public old_percorsoDb As String = ""
    ''' <summary>Archivio principale (materiali, pareti UNI/TR 11552, legenda...).</summary>
    Public conn As New OleDbConnection
    ''' <summary>Archivio utente percorsoDb\zenvozoU.db.</summary>
    Public connUte As New SQLiteConnection
    Public dsZenvozo As New DataSet
    Public Prog As ClsProg
    ''' <summary>Password dei database aziendali da importare.</summary>
    Public psswd As String = ""

    Public Enum TipoConn
        OleDb = 0
        OLE = 0
        MDB = 0
        MSAccess = 0
        SQLite = 1
    End Enum

    Public Enum Salva
        Si = 1
        No = -1
        SiTutti = 2
        NoTutti = -2
    End Enum

    Public Function StringaConn(tipo As TipoConn, sFile As String, pwd As String) As String
        ' I percorsi scritti con "\" vanno al motore SQLite così come sono: qui prendono il separatore del sistema.
        sFile = sFile.Replace("\"c, Path.DirectorySeparatorChar)
        If tipo = TipoConn.SQLite Then Return $"Data Source={sFile};Version=3;"
        Return $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={sFile};Jet OLEDB:Database Password={pwd};"
    End Function

    ''' <summary>Carica in dsZenvozo la tabella "legenda" dell'archivio principale (simboli della relazione), ordinata per ID.</summary>
    Public Sub ApriLegenda()
        If dsZenvozo.Tables.Contains("legenda") Then dsZenvozo.Tables("legenda").Clear()
        Using da As New OleDbDataAdapter("SELECT * FROM legenda ORDER BY ID", conn)
            da.Fill(dsZenvozo, "legenda")
        End Using
    End Sub

    ''' <summary>
    ''' Apre l'archivio utente in percorsoDb, copiandovi il modello vuoto dell'installazione se manca.
    ''' </summary>
    Public Sub ApriConnUte()
        Dim sFile As String = percorsoDb & "\zenvozoU.db"
        If Not File.Exists(sFile) Then
            Directory.CreateDirectory(percorsoDb)
            File.Copy(percorsoAppl & "\DB\zenvozoU.db", sFile)
        End If
        If connUte.State = ConnectionState.Open Then connUte.Close()
        connUte.ConnectionString = StringaConn(TipoConn.SQLite, sFile, "")
        connUte.Open()
    End Sub

    ''' <summary>Comando con i valori passati, nell'ordine, ai segnaposto @nome del testo SQL.</summary>
    Public Function Comando(cnn As IDbConnection, sql As String, ParamArray valori() As Object) As IDbCommand
        Dim cmd = cnn.CreateCommand
        cmd.CommandText = sql
        Dim nomi = System.Text.RegularExpressions.Regex.Matches(sql, "@\w+")
        For i = 0 To valori.Length - 1
            Dim p = cmd.CreateParameter
            p.ParameterName = nomi(i).Value
            p.Value = If(valori(i), DBNull.Value)
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function
End Module
