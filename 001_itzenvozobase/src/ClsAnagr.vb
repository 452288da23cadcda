Imports System.Data.OleDb
Imports System.Data.SQLite

''' <summary>Dati anagrafici del progetto (tabella anagrafica del file di progetto, una riga).</summary>
Public Class ClsAnagr
    Public committente As String = ""
    Public indirizzo As String = ""
    Public telefono As String = ""
    Public email As String = ""
    Public esecutore As String = ""
    Public commento As String = ""

    ''' <summary>
    ''' One column list serves both reads and Salva, so the reader names and the six positional
    ''' INSERT parameters stay in the same order.
    ''' </summary>
    Private Const Campi As String = "committente, indirizzo, telefono, email, esecutore, commento"

    Public Sub Apri(cnn As OleDbConnection)
        Using cmd As New OleDbCommand("SELECT " & Campi & " FROM anagrafica", cnn), DR As IDataReader = cmd.ExecuteReader
            ' Only the first row is loaded; with an empty table the fields keep their current
            ' values.
            If DR.Read Then Apri(DR)
        End Using
    End Sub

    Public Sub Apri(cnn As SQLiteConnection)
        Using cmd As New SQLiteCommand("SELECT " & Campi & " FROM anagrafica", cnn), DR As IDataReader = cmd.ExecuteReader
            If DR.Read Then Apri(DR)
        End Using
    End Sub

    ''' <summary>
    ''' Shared by the OleDb and SQLite overloads through IDataReader; ToString turns a DBNull column
    ''' into an empty string.
    ''' </summary>
    Private Sub Apri(DR As IDataReader)
        committente = DR("committente").ToString : indirizzo = DR("indirizzo").ToString : telefono = DR("telefono").ToString
        email = DR("email").ToString : esecutore = DR("esecutore").ToString : commento = DR("commento").ToString
    End Sub

    Public Sub Salva(cnn As OleDbConnection)
        ' Inserts a new row and does not remove existing ones.
        Using cmd As New OleDbCommand("INSERT INTO anagrafica (" & Campi & ") VALUES (?, ?, ?, ?, ?, ?)", cnn)
            For Each v As String In {committente, indirizzo, telefono, email, esecutore, commento}
                ' OleDb binds "?" parameters by position, so the array order must match Campi;
                ' null fields are written as empty strings.
                cmd.Parameters.AddWithValue("?", If(v, ""))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
