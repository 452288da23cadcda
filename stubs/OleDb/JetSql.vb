' Stand-in for System.Data.OleDb (Jet/ACE is not on this machine): turns the Jet SQL the program writes into SQLite SQL.
Imports System.Text

Namespace System.Data.OleDb

    ''' <summary>
    ''' Rewrites Jet SQL for SQLite, leaving text inside '...', "..." and [...] untouched:
    ''' <c>&amp;</c> becomes <c>||</c>; <c>SELECT [DISTINCT] TOP n ...</c> becomes <c>SELECT ... LIMIT n</c>
    ''' (at the end of its own parenthesised query); every <c>?</c> and <c>@name</c> placeholder
    ''' becomes <c>@p0</c>, <c>@p1</c>... in order of appearance, and its name is returned in
    ''' <paramref name="names"/> (Nothing for <c>?</c>), because OleDb binds by position;
    ''' <c>@@IDENTITY</c> becomes <c>last_insert_rowid()</c>.
    ''' IIF, [names], TRUE/FALSE and the DDL types DOUBLE, TINYINT, VARCHAR, INT pass as they are:
    ''' SQLite accepts them.
    ''' </summary>
    Friend Module JetSql

        Friend Function Translate(sql As String, names As List(Of String)) As String
            Dim sb As New StringBuilder(sql.Length + 16)
            ' LIMIT still to write, per parenthesis depth.
            Dim limits As New Dictionary(Of Integer, String)
            Dim depth As Integer = 0
            Dim lastWord As String = ""
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Select Case c
                    Case "'"c, """"c, "["c, "`"c
                        Dim close As Char = If(c = "["c, "]"c, c)
                        Dim j As Integer = i + 1
                        Do While j < sql.Length
                            If sql(j) = close Then
                                ' A doubled quote is an escaped quote inside the literal.
                                If close <> "]"c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                                    j += 2
                                    Continue Do
                                End If
                                Exit Do
                            End If
                            j += 1
                        Loop
                        j = Math.Min(j, sql.Length - 1)
                        sb.Append(sql, i, j - i + 1)
                        If c = "["c OrElse c = "`"c Then lastWord = "" Else lastWord = "'"
                        i = j + 1
                        Continue While
                    Case "&"c
                        sb.Append("||")
                    Case "?"c
                        names.Add(Nothing)
                        sb.Append("@p").Append(names.Count - 1)
                    Case "@"c
                        If String.Compare(sql, i, "@@IDENTITY", 0, 10, StringComparison.OrdinalIgnoreCase) = 0 Then
                            sb.Append("last_insert_rowid()")
                            i += 10
                            Continue While
                        End If
                        Dim j As Integer = i + 1
                        Do While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                            j += 1
                        Loop
                        If j = i + 1 Then
                            sb.Append(c)
                        Else
                            names.Add(sql.Substring(i + 1, j - i - 1))
                            sb.Append("@p").Append(names.Count - 1)
                            i = j
                            Continue While
                        End If
                    Case "("c
                        depth += 1
                        sb.Append(c)
                    Case ")"c
                        EndLimit(sb, limits, depth)
                        depth -= 1
                        sb.Append(c)
                    Case ";"c
                        EndLimit(sb, limits, depth)
                        sb.Append(c)
                    Case Else
                        If Char.IsLetter(c) OrElse c = "_"c Then
                            Dim j As Integer = i
                            Do While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                                j += 1
                            Loop
                            Dim word As String = sql.Substring(i, j - i)
                            If word.Equals("TOP", StringComparison.OrdinalIgnoreCase) AndAlso
                               (lastWord = "SELECT" OrElse lastWord = "DISTINCT" OrElse lastWord = "ALL") Then
                                ' TOP n: drop it here and write LIMIT n where this query ends.
                                Dim k As Integer = j
                                Do While k < sql.Length AndAlso Char.IsWhiteSpace(sql(k))
                                    k += 1
                                Loop
                                Dim n As Integer = k
                                Do While n < sql.Length AndAlso Char.IsDigit(sql(n))
                                    n += 1
                                Loop
                                If n > k Then
                                    limits(depth) = sql.Substring(k, n - k)
                                    i = n
                                    lastWord = "TOP"
                                    Continue While
                                End If
                            End If
                            lastWord = word.ToUpperInvariant
                            sb.Append(word)
                            i = j
                            Continue While
                        End If
                        If Not Char.IsWhiteSpace(c) Then lastWord = c
                        sb.Append(c)
                End Select
                i += 1
            End While
            EndLimit(sb, limits, depth)
            Return sb.ToString
        End Function

        Private Sub EndLimit(sb As StringBuilder, limits As Dictionary(Of Integer, String), depth As Integer)
            Dim n As String = Nothing
            If limits.TryGetValue(depth, n) Then
                sb.Append(" LIMIT ").Append(n)
                limits.Remove(depth)
            End If
        End Sub

    End Module

End Namespace
