Imports System.IO

''' <summary>Passi dell'avvio che precedono la verifica della licenza.</summary>
Module modAvvio
    ''' <summary>
    ''' Percorsi (cartella utente, archivio utente scelto in percorsoDb.txt), archivio principale e
    ''' archivio utente, legenda della relazione, progetto vuoto.
    ''' </summary>
    Public Sub PreparaAvvio(Optional cartellaUte As String = Nothing)
        percorsoUte = If(cartellaUte, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PAN8"))
        Directory.CreateDirectory(percorsoUte)
        Dim fileDb As String = percorsoUte & "\percorsoDb.txt"
        percorsoDb = If(File.Exists(fileDb), File.ReadAllText(fileDb).Trim, percorsoUte)

        If conn.State = ConnectionState.Open Then conn.Close()
        conn.ConnectionString = StringaConn(TipoConn.OLE, percorsoAppl & "\DB\zenvozo.mdb", "")
        conn.Open()
        ApriConnUte()
        ApriLegenda()

        Prog = New ClsProgPan
    End Sub
End Module
