Imports System.Data.SQLite
Imports System.Net

''' <summary>Licenza del programma e avviso di aggiornamento.</summary>
Public Module ZenvozoAttiv
    ''' <summary>
    ''' Verifica l'attivazione registrata nell'archivio utente. Un'attivazione vale solo se il
    ''' servizio di licenza del produttore la conferma; quel servizio qui non si raggiunge, quindi
    ''' nessuna attivazione è confermata e la verifica non passa.
    ''' </summary>
    Public Function VerifAttiv(bMsg As Boolean) As Boolean
        Dim chiave As Object = Nothing
        Try
            Using cmd As New SQLiteCommand("SELECT chiave FROM attivazione", connUte)
                chiave = cmd.ExecuteScalar
            End Using
        Catch ex As Exception
            chiave = Nothing
        End Try
        If bMsg AndAlso (chiave Is Nothing OrElse IsDBNull(chiave)) Then
            MessageBox.Show("Nessuna attivazione registrata nell'archivio utente.", "Licenza", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return False
    End Function

    ''' <summary>Avvia il programma solo con la licenza verificata; altrimenti lo chiude.</summary>
    Public Sub AvviaSoftware(bAttivo As Boolean, avvio As Action)
        If bAttivo Then
            avvio()
        Else
            MessageBox.Show("Licenza non attiva: il programma verrà chiuso.", "Licenza", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Application.Exit()
        End If
    End Sub

    ''' <summary>Chiude la connessione al servizio di licenza (nessuna resta aperta).</summary>
    Public Sub ChiudiConnServer()
    End Sub

    ''' <summary>
    ''' Versione più recente e collegamento per scaricarla, letti dall'indirizzo impostato
    ''' (prima riga la versione, seconda il collegamento). Restituisce due stringhe vuote se
    ''' l'indirizzo non risponde o la versione non è più recente di quella in uso.
    ''' </summary>
    Public Function VerificaAggiorn() As String()
        Try
            Dim req As WebRequest = WebRequest.Create(My.Settings.IndirizzoAggiorn)
            req.Timeout = 3000
            Dim righe As String()
            Using risp As WebResponse = req.GetResponse, rd As New IO.StreamReader(risp.GetResponseStream)
                righe = rd.ReadToEnd.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
            Dim vers As Version = Nothing
            Dim inUso As Version = Reflection.Assembly.GetEntryAssembly?.GetName.Version
            If righe.Length >= 2 AndAlso Version.TryParse(righe(0).Trim, vers) AndAlso (inUso Is Nothing OrElse vers > inUso) Then
                Return {righe(0).Trim, righe(1).Trim}
            End If
        Catch ex As Exception
        End Try
        Return {"", ""}
    End Function
End Module
