' Stand-in for the SQL Server database (HotelGXIF) behind the chain's GXIF web service: a SQLite
' file, made from src/Database/HotelGXIF.sql on first start, that runs the program's T-SQL batches
' (rewritten by SqlRewriter) including IF [NOT] EXISTS (...) ... ELSE ... and BEGIN ... END.
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace GXIFServer

    Friend Class SqlRunner

        Private ReadOnly m_conn As SqliteConnection
        Private ReadOnly m_rewriter As New SqlRewriter
        Private ReadOnly m_procs As SqlProcedures

        Public Sub New(ByVal p_dbFile As String, ByVal p_schemaFile As String)
            Dim isNew As Boolean = Not File.Exists(p_dbFile)
            If isNew AndAlso Not File.Exists(p_schemaFile) Then
                Throw New FileNotFoundException("schema not found: " & p_schemaFile)
            End If
            SqlProcedures.RegisterFunctions()
            m_conn = New SqliteConnection("Data Source=" & p_dbFile & ";Version=3")
            SqliteFunction.RegisterFunction(GetType(TR_GetNewSTOrderNo))
            SqliteFunction.RegisterFunction(GetType(SqlDateCollation))
            m_conn.Open()
            ' the schema's cascades (REFERENCES ... ON DELETE CASCADE), which SQLite keeps only when asked
            Using cmd As New SqliteCommand("PRAGMA foreign_keys=ON", m_conn)
                cmd.ExecuteNonQuery()
            End Using
            m_procs = New SqlProcedures(m_conn, m_rewriter)
            TR_GetNewSTOrderNo.Connection = m_conn
            If isNew Then
                Try
                    Console.WriteLine("creating " & p_dbFile & " from " & p_schemaFile)
                    ' GO on a line of its own ends a batch
                    For Each batch As String In Regex.Split(File.ReadAllText(p_schemaFile), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        If batch.Trim() <> "" Then Execute(batch, Nothing, Nothing)
                    Next
                Catch
                    m_conn.Close()
                    File.Delete(p_dbFile)
                    Throw
                End Try
            End If
            LoadColumnTypes()
        End Sub

        ''' <summary>Column name -> S/D/N from the declared types of every table's columns.</summary>
        Private Sub LoadColumnTypes()
            m_rewriter.ColumnTypes.Clear()
            Dim tables As New List(Of String)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type IN ('table','view')", m_conn)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        tables.Add(rd.GetString(0))
                    End While
                End Using
            End Using
            Dim conflict As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each t As String In tables
                Using cmd As New SqliteCommand("PRAGMA table_info(""" & t.Replace("""", """""") & """)", m_conn)
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim col As String = Convert.ToString(rd("name"))
                            Dim typ As String = Convert.ToString(rd("type")).ToLowerInvariant()
                            Dim tag As Char
                            If typ.Contains("char") OrElse typ.Contains("text") Then
                                tag = "S"c
                            ElseIf typ.Contains("date") OrElse typ.Contains("time") Then
                                tag = "D"c
                            ElseIf typ.Contains("blob") OrElse typ.Contains("image") OrElse typ = "" Then
                                tag = "?"c
                            Else
                                tag = "N"c
                            End If
                            Dim old As Char
                            If m_rewriter.ColumnTypes.TryGetValue(col, old) AndAlso old <> tag Then conflict.Add(col)
                            m_rewriter.ColumnTypes(col) = tag
                        End While
                    End Using
                End Using
            Next
            ' a name typed differently in two tables tells nothing
            For Each c As String In conflict
                m_rewriter.ColumnTypes.Remove(c)
            Next
        End Sub

        ''' <summary>
        ''' Runs a batch in one transaction. Each SELECT that runs adds its rows to p_result (when
        ''' given) as Table, Table1, ... p_bytes binds the @name that the SQL names.
        ''' </summary>
        Public Sub Execute(ByVal p_sql As String, ByVal p_result As DataSet, ByVal p_bytes() As Byte)
            Dim stmts As List(Of List(Of SqlNode)) = SqlRewriter.SplitStatements(SqlRewriter.Parse(p_sql))
            Dim schemaChanged As Boolean = False
            ' The whole batch runs in one SQLite transaction and is committed only after its last
            ' statement. If any statement throws, disposing the uncommitted transaction rolls back
            ' every earlier statement of the batch too. SQL Server, with no BEGIN TRAN, would have
            ' committed each earlier statement on its own.
            Using tr As SqliteTransaction = m_conn.BeginTransaction()
                Dim k As Integer = 0
                While k < stmts.Count
                    RunUnit(stmts, k, True, tr, p_result, p_bytes, schemaChanged)
                End While
                tr.Commit()
            End Using
            If schemaChanged Then LoadColumnTypes()
        End Sub

        Private Shared Function FirstWord(ByVal p_stmt As List(Of SqlNode)) As String
            For Each n As SqlNode In p_stmt
                If n.Kind = SqlKind.Space Then Continue For
                If n.Kind = SqlKind.Ident Then Return n.Text.ToUpperInvariant()
                Return ""
            Next
            Return ""
        End Function

        ''' <summary>Runs (or, when p_run is False, steps over) one statement, IF or BEGIN...END block at r_k.</summary>
        Private Sub RunUnit(ByVal p_stmts As List(Of List(Of SqlNode)), ByRef r_k As Integer, ByVal p_run As Boolean,
                            ByVal p_tr As SqliteTransaction, ByVal p_result As DataSet, ByVal p_bytes() As Byte, ByRef r_schemaChanged As Boolean)
            If r_k >= p_stmts.Count Then Return
            Dim stmt As List(Of SqlNode) = p_stmts(r_k)
            Select Case FirstWord(stmt)
                Case "IF"
                    Dim cond As Boolean = False
                    If p_run Then
                        Dim condNodes As New List(Of SqlNode)(stmt)
                        condNodes.RemoveAt(condNodes.FindIndex(Function(x) x.IsWord("IF")))
                        Dim condSql As String = m_rewriter.RewriteStatement(condNodes)
                        Using cmd As New SqliteCommand("SELECT CASE WHEN " & condSql & " THEN 1 ELSE 0 END", m_conn, p_tr)
                            cond = Convert.ToInt32(cmd.ExecuteScalar()) = 1
                        End Using
                    End If
                    r_k += 1
                    RunUnit(p_stmts, r_k, p_run AndAlso cond, p_tr, p_result, p_bytes, r_schemaChanged)
                    If r_k < p_stmts.Count AndAlso FirstWord(p_stmts(r_k)) = "ELSE" Then
                        r_k += 1
                        RunUnit(p_stmts, r_k, p_run AndAlso Not cond, p_tr, p_result, p_bytes, r_schemaChanged)
                    End If
                Case "BEGIN"
                    r_k += 1
                    ' BEGIN TRAN / BEGIN TRANSACTION: the whole batch is one transaction already
                    While r_k < p_stmts.Count AndAlso FirstWord(p_stmts(r_k)) <> "END"
                        RunUnit(p_stmts, r_k, p_run, p_tr, p_result, p_bytes, r_schemaChanged)
                    End While
                    r_k += 1
                Case "END", "ELSE"
                    r_k += 1
                Case Else
                    r_k += 1
                    ' Statements in a branch that is not taken are never rewritten or sent to
                    ' SQLite, so a syntax error there goes unnoticed. SQL Server compiles the
                    ' whole batch first and rejects such an error in either branch.
                    If Not p_run Then Return
                    ' stored procedures; table-valued functions in FROM
                    If FirstWord(stmt) = "EXEC" OrElse FirstWord(stmt) = "EXECUTE" Then
                        m_procs.Execute(stmt, p_tr, p_result)
                        Return
                    End If
                    If r_k = 1 AndAlso m_procs.IsProc(FirstWord(stmt)) Then
                        m_procs.Execute(stmt, p_tr, p_result, True)
                        Return
                    End If
                    m_procs.CurrentTr = p_tr
                    m_procs.ExpandTableFunctions(stmt, p_tr)
                    Dim sql As String = m_rewriter.RewriteStatement(stmt)
                    If sql = "" Then Return
                    Using cmd As New SqliteCommand(sql, m_conn, p_tr)
                        If p_bytes IsNot Nothing Then
                            ' Only the first @name found in the rewritten SQL gets the bytes,
                            ' bound as binary. Any further parameter names in the statement stay
                            ' unbound.
                            Dim m As Match = Regex.Match(sql, "@[A-Za-z_][A-Za-z0-9_]*")
                            If m.Success Then cmd.Parameters.Add(New SqliteParameter(m.Value, DbType.Binary) With {.Value = p_bytes})
                        End If
                        Select Case FirstWord(stmt)
                            Case "SELECT"
                                If p_result Is Nothing Then
                                    cmd.ExecuteNonQuery()
                                Else
                                    Dim dt As New DataTable(If(p_result.Tables.Count = 0, "Table", "Table" & p_result.Tables.Count))
                                    Using da As New SqliteDataAdapter(cmd)
                                        da.Fill(dt)
                                    End Using
                                    p_result.Tables.Add(dt)
                                End If
                            Case "CREATE", "DROP", "ALTER"
                                cmd.ExecuteNonQuery()
                                r_schemaChanged = True
                            Case Else
                                cmd.ExecuteNonQuery()
                        End Select
                    End Using
            End Select
        End Sub

    End Class

End Namespace
