' Saves and loads PAN projects through the shared Prog and sFile. SalvaArch calls Salva on connUte
' for each item in Prog.Pareti while advancing a progress bar. SalvaProgPan asks for a path when
' sFile is empty, copies the template progPan.mdb to a temp file, writes Prog into it, then copies
' it over sFile. ApriProgPan needs sFile set first and replaces Prog with the project loaded from
' it.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports it.zenvozo.base
Imports it.zenvozo.base.ZenvozoIO

Module modIO
    Public sFile As String

    Public Sub SalvaArch()
        ' C is read after each Salva call: a positive value marks that something was saved, and -2
        ' stops the loop early.
        Dim C As Salva = 1
        Dim vRet As Boolean = False
        If Prog.Pareti.Any Then
            With FrmMainPan.prbCalc
                .Visible = True
                .Value = 0
                .Maximum = Prog.Pareti.Count
                For Each P In Prog.Pareti
                    .Value += 1
                    P.Salva(connUte, C)
                    If C > 0 Then vRet = True
                    If C = -2 Then Exit For
                Next
                .Visible = False
            End With
            If vRet Then MessageBox.Show("Salvataggio completato")
        End If
    End Sub

    Public Async Function SalvaProgPan() As Task
        If String.IsNullOrEmpty(sFile) Then
            With New SaveFileDialog
                .Filter = "File PAN (*.pan)|*.pan"
                .ShowDialog(FrmMainPan)
                sFile = .FileName
                ' Cancelling the dialog leaves FileName empty, so nothing is saved.
                If String.IsNullOrEmpty(sFile) Then Exit Function
            End With
        End If
        Application.UseWaitCursor = True
        'CARICAMENTO TEMP
        Dim sTempFile As String
        sTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.pan"
        If My.Computer.FileSystem.FileExists(sTempFile) Then
            Try
                My.Computer.FileSystem.DeleteFile(sTempFile)
            Catch
                ' If the old temp file cannot be deleted, appending the Now.ToBinary value gives a
                ' fresh name instead.
                sTempFile = sTempFile & Now.ToBinary
            End Try
        End If
        Try
            My.Computer.FileSystem.CopyFile(percorsoAppl & "\PROG\progPan.mdb", sTempFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Function
        End Try
        Using connTempPan As New OleDbConnection(StringaConn(TipoConn.OLE, sTempFile, ""))
            ' Prog is written into the fresh template copy, not directly into the target file.
            Await Prog.SalvaAsync(connTempPan)
        End Using
        Try
            My.Computer.FileSystem.CopyFile(sTempFile, sFile, True)
        Catch ex As Exception
            MessageBox.Show(sFile & " " & ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' This falls back to a new name by stripping the four-character extension and
            ' appending a timestamp, so C:\p\a.pan becomes C:\p\a followed by the Now.ToBinary
            ' digits and .pan.
            sFile = sFile.Substring(0, sFile.Length - 4)
            sFile = sFile & Now.ToBinary & ".pan"
            My.Computer.FileSystem.CopyFile(sTempFile, sFile)
            MessageBox.Show("Problema di salvataggio: progetto recuperato nel file: " & sFile)
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(sTempFile)
        Catch
        End Try
        MsgBox("Salvataggio completato")
        Application.UseWaitCursor = False
        FrmMainPan.Text = "PAN 8 - " & sFile
    End Function

    Public Async Function ApriProgPan() As Task
        Application.UseWaitCursor = True
        ' Prog is reset first, so if opening fails it stays this empty project.
        Prog = New ClsProgPan
        Try
            Dim sPrimaRiga As String
            Using sr As New IO.StreamReader(sFile)
                sPrimaRiga = sr.ReadLine
            End Using
            ' SQLite database files begin with the header text "SQLite format 3", so that prefix
            ' selects the SQLite connection, and anything else is opened through OLE DB.
            If sPrimaRiga.StartsWith("SQLite") Then
                Using connTempPan As New SQLiteConnection(StringaConn(TipoConn.SQLite, sFile, ""))
                    Prog = DirectCast(Await Prog.ApriAsync(connTempPan), ClsProgPan)
                End Using
            Else
                Using connTempPan As New OleDbConnection(StringaConn(TipoConn.OLE, sFile, ""))
                    Prog = DirectCast(Await Prog.ApriAsync(connTempPan), ClsProgPan)
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Application.UseWaitCursor = False
    End Function

End Module
