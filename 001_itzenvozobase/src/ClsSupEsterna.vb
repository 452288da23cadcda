Imports System.Data.OleDb
Imports System.Data.SQLite

''' <summary>Finitura della faccia esterna: assorbimento solare, emissività, colore (tabelle colori / RGBalpha).</summary>
Public Class ClsSupEsterna
    Public Alpha As Double = 0.6
    Public Eps As Double = 0.9
    ''' <summary>1 = pigmento riflettente: vale l'assorbimento alpha1 del colore.</summary>
    Public Bpig As Byte
    Public Colore As Color = Color.Gray
    Public azienda As String = "", nome As String = ""
    Private codice As String = "", alpha1, alpha2 As Double
    Private mBirr As Byte = 1

    ''' <summary>1 = superficie irraggiata; qualunque valore diverso da 0 (anche True) vale 1.</summary>
    Public Property bIrr As Byte
        Get
            Return mBirr
        End Get
        Set(value As Byte)
            mBirr = If(value <> 0, 1, 0)
        End Set
    End Property
    ''' <summary>Assorbimento da usare: quello del pigmento riflettente se scelto e noto, altrimenti Alpha.</summary>
    Public ReadOnly Property AlphaEq As Double
        Get
            Return If(Bpig = 1 AndAlso alpha1 > 0, alpha1, Alpha)
        End Get
    End Property

    ''' <summary>Colore ID della tabella (colori di un archivio aziendale, RGBalpha dell'archivio utente).</summary>
    Public Sub Apri(cnn As IDbConnection, tabella As String, ID As Integer)
        Using cmd = Comando(cnn, $"SELECT * FROM {tabella} WHERE ID=@ID", ID), DR = cmd.ExecuteReader
            If Not DR.Read Then Exit Sub
            azienda = DR("azienda").ToString : codice = DR("codice").ToString : nome = DR("nome").ToString
            Colore = Color.FromArgb(CInt(DR("R")), CInt(DR("G")), CInt(DR("B")))
            Alpha = CDbl(DR("alpha"))
            alpha1 = If(IsDBNull(DR("alpha1")), 0, CDbl(DR("alpha1")))
            alpha2 = If(IsDBNull(DR("alpha2")), 0, CDbl(DR("alpha2")))
        End Using
    End Sub

    ''' <summary>Scrive il colore con il nuovo ID nella tabella colori dell'archivio utente (IDpar e nr non usati da RGBalpha).</summary>
    Public Sub Salva(cnn As SQLiteConnection, tabella As String, ID As Integer, IDpar As Integer, nr As Integer)
        Using cmd As New SQLiteCommand($"INSERT INTO {tabella} (ID, azienda, codice, nome, R, G, B, alpha, alpha1, alpha2) VALUES (@ID, @azienda, @codice, @nome, @R, @G, @B, @alpha, @alpha1, @alpha2)", cnn)
            With cmd.Parameters
                .AddWithValue("@ID", ID) : .AddWithValue("@azienda", azienda) : .AddWithValue("@codice", codice) : .AddWithValue("@nome", nome)
                .AddWithValue("@R", Colore.R) : .AddWithValue("@G", Colore.G) : .AddWithValue("@B", Colore.B)
                .AddWithValue("@alpha", Alpha) : .AddWithValue("@alpha1", alpha1) : .AddWithValue("@alpha2", alpha2)
            End With
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Colonne se* della riga parete.</summary>
    Friend Sub ApriParete(DR As IDataReader)
        Dim v = Function(n As String, d As Object)
                    For i = 0 To DR.FieldCount - 1
                        If String.Equals(DR.GetName(i), n, StringComparison.OrdinalIgnoreCase) AndAlso Not IsDBNull(DR(i)) Then Return DR(i)
                    Next
                    Return d
                End Function
        Alpha = CDbl(v("seAlpha", Alpha)) : Eps = CDbl(v("seEps", Eps)) : bIrr = CByte(v("seBirr", bIrr)) : Bpig = CByte(v("seBpig", Bpig))
        Colore = Color.FromArgb(CInt(v("seR", Colore.R)), CInt(v("seG", Colore.G)), CInt(v("seB", Colore.B)))
        azienda = v("seAzienda", azienda).ToString : nome = v("seNome", nome).ToString
    End Sub

    Public Function Clone() As ClsSupEsterna
        Return MemberwiseClone()
    End Function
End Class
