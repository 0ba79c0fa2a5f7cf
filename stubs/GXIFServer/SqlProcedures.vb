' Stand-in for the stored procedures and functions of the HotelGXIF database (the hotel
' database's own logic, worked out from what the program passes them and reads back). It runs
' EXEC/EXECUTE name args (positional or @name=value), the scalar functions (registered on the
' SQLite connection, so dbo.TR_GetRoomState(...) works inside any query) and the table-valued
' functions in FROM (their rows are put in a TEMP table that the query reads). A name that is not
' written here fails as SQL Server fails on a missing procedure.
Imports System.Collections.Generic
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace GXIFServer

    ''' <summary>One call of a procedure: its arguments by name (@name), the SQL helpers it runs with.</summary>
    Friend Class ProcCall
        Public ReadOnly Args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Result As DataSet
        Friend Conn As SqliteConnection
        Friend Tr As SqliteTransaction

        Public Function Arg(ByVal p_name As String) As Object
            Dim v As Object = Nothing
            If Args.TryGetValue(p_name, v) AndAlso v IsNot Nothing Then Return v
            Return DBNull.Value
        End Function

        Public Function Str(ByVal p_name As String) As String
            Dim v As Object = Arg(p_name)
            If v Is DBNull.Value Then Return ""
            Return Convert.ToString(v).Trim()
        End Function

        Public Function Num(ByVal p_name As String) As Double
            Dim v As Object = Arg(p_name)
            If v Is DBNull.Value Then Return 0
            Dim d As Double
            If Double.TryParse(Convert.ToString(v), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End Function

        Public Sub SetArg(ByVal p_name As String, ByVal p_value As Object)
            Args(p_name) = If(p_value, DBNull.Value)
        End Sub

        Private Function Command(ByVal p_sql As String) As SqliteCommand
            Dim cmd As New SqliteCommand(p_sql, Conn, Tr)
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each m As Match In Regex.Matches(p_sql, "@[A-Za-z_][A-Za-z0-9_]*")
                If Not seen.Add(m.Value) Then Continue For
                Dim v As Object = Nothing
                If Not Args.TryGetValue(m.Value.Substring(1), v) Then Throw New InvalidOperationException("Must declare the scalar variable """ & m.Value & """.")
                cmd.Parameters.Add(New SqliteParameter(m.Value, If(v, DBNull.Value)))
            Next
            Return cmd
        End Function

        ''' <summary>Runs SQLite SQL (one statement per call) with the arguments bound; the rows changed.</summary>
        Public Function Run(ByVal p_sql As String) As Integer
            Using cmd As SqliteCommand = Command(p_sql)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function Scalar(ByVal p_sql As String) As Object
            Using cmd As SqliteCommand = Command(p_sql)
                Dim v As Object = cmd.ExecuteScalar()
                Return If(v, DBNull.Value)
            End Using
        End Function

        Public Function Rows(ByVal p_sql As String) As DataTable
            Dim dt As New DataTable
            Using cmd As SqliteCommand = Command(p_sql)
                Using da As New SqliteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>A result set the caller reads back from the EXEC.</summary>
        Public Sub Returns(ByVal p_sql As String)
            If Result Is Nothing Then
                Run(p_sql)
                Return
            End If
            Dim dt As DataTable = Rows(p_sql)
            dt.TableName = If(Result.Tables.Count = 0, "Table", "Table" & Result.Tables.Count)
            Result.Tables.Add(dt)
        End Sub
    End Class

    Partial Friend Class SqlProcedures

        Private Delegate Sub ProcBody(ByVal c As ProcCall)

        Private Class ProcDef
            Public Params() As String
            Public Body As ProcBody
        End Class

        Private ReadOnly m_conn As SqliteConnection
        Private ReadOnly m_rewriter As SqlRewriter
        Private ReadOnly m_procs As New Dictionary(Of String, ProcDef)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly m_tables As New Dictionary(Of String, ProcDef)(StringComparer.OrdinalIgnoreCase)
        Private m_tempNo As Integer = 0
        Private ReadOnly m_temps As New List(Of String)

        ' The connection and transaction that the scalar functions read through.
        Friend Shared Current As SqlProcedures
        Friend CurrentTr As SqliteTransaction

        Public Sub New(ByVal p_conn As SqliteConnection, ByVal p_rewriter As SqlRewriter)
            m_conn = p_conn
            m_rewriter = p_rewriter
            Current = Me
            RegisterAll()
        End Sub

        Private Sub Proc(ByVal p_name As String, ByVal p_params As String, ByVal p_body As ProcBody)
            m_procs(p_name) = New ProcDef With {.Params = p_params.Split(","c), .Body = p_body}
        End Sub

        Private Sub TableFunction(ByVal p_name As String, ByVal p_params As String, ByVal p_body As ProcBody)
            m_tables(p_name) = New ProcDef With {.Params = p_params.Split(","c), .Body = p_body}
        End Sub

        ''' <summary>A call for scalar functions: the arguments given positionally.</summary>
        Friend Function NewCall(ByVal p_params As String, ByVal p_values() As Object) As ProcCall
            Dim c As New ProcCall With {.Conn = m_conn, .Tr = CurrentTr}
            Dim names() As String = p_params.Split(","c)
            For i As Integer = 0 To names.Length - 1
                ' Missing trailing arguments become NULL here. SQL Server fails a function call
                ' that passes fewer arguments than the function declares.
                c.SetArg(names(i), If(i < p_values.Length, p_values(i), DBNull.Value))
            Next
            Return c
        End Function

        Private Shared Function SplitTop(ByVal p_items As List(Of SqlNode)) As List(Of List(Of SqlNode))
            Dim parts As New List(Of List(Of SqlNode))
            Dim cur As New List(Of SqlNode)
            For Each n As SqlNode In p_items
                If n.Kind = SqlKind.Comma Then
                    parts.Add(cur)
                    cur = New List(Of SqlNode)
                ElseIf n.Kind <> SqlKind.Semi Then
                    cur.Add(n)
                End If
            Next
            parts.Add(cur)
            Return parts
        End Function

        Private Shared Function Trimmed(ByVal p_items As List(Of SqlNode)) As List(Of SqlNode)
            Dim r As New List(Of SqlNode)(p_items)
            While r.Count > 0 AndAlso r(0).Kind = SqlKind.Space
                r.RemoveAt(0)
            End While
            While r.Count > 0 AndAlso r(r.Count - 1).Kind = SqlKind.Space
                r.RemoveAt(r.Count - 1)
            End While
            Return r
        End Function

        ' The value of one argument expression ('text', 12, -1, NULL, GetDate(), ...)
        Private Function Evaluate(ByVal p_items As List(Of SqlNode), ByVal p_tr As SqliteTransaction) As Object
            If p_items.Count = 0 Then Return DBNull.Value
            If p_items.Count = 1 AndAlso p_items(0).Kind = SqlKind.Str Then
                Return p_items(0).Text.Substring(1, p_items(0).Text.Length - 2).Replace("''", "'")
            End If
            ' An argument that is an expression, such as GetDate() or 1+1, is evaluated here
            ' through a SELECT. SQL Server accepts only constants and variables as EXEC arguments
            ' and rejects such a call as a syntax error.
            Dim expr As String = m_rewriter.RewriteStatement(p_items)
            Using cmd As New SqliteCommand("SELECT " & expr, m_conn, p_tr)
                Return If(cmd.ExecuteScalar(), DBNull.Value)
            End Using
        End Function

        Private Function BindArgs(ByVal p_def As ProcDef, ByVal p_name As String, ByVal p_args As List(Of List(Of SqlNode)), ByVal p_tr As SqliteTransaction) As ProcCall
            Dim c As New ProcCall With {.Conn = m_conn, .Tr = p_tr}
            For Each p As String In p_def.Params
                ' A parameter that is left out stays NULL in this stub. SQL Server uses the
                ' parameter's declared default instead, and raises an error when the parameter has
                ' none.
                c.SetArg(p, DBNull.Value)
            Next
            Dim pos As Integer = 0
            For Each raw As List(Of SqlNode) In p_args
                Dim a As List(Of SqlNode) = Trimmed(raw)
                If a.Count = 0 Then Continue For
                ' OUTPUT marks a variable the caller reads; the program reads none
                If a(a.Count - 1).IsWord("OUTPUT") OrElse a(a.Count - 1).IsWord("OUT") Then a = Trimmed(a.GetRange(0, a.Count - 1))
                Dim eqAt As Integer = a.FindIndex(Function(x) x.Kind = SqlKind.Op AndAlso x.Text = "=")
                If a(0).Kind = SqlKind.Ident AndAlso a(0).Text.StartsWith("@") AndAlso eqAt > 0 Then
                    Dim nm As String = a(0).Text.Substring(1)
                    If Array.FindIndex(p_def.Params, Function(x) String.Equals(x, nm, StringComparison.OrdinalIgnoreCase)) < 0 Then
                        Throw New InvalidOperationException("@" & nm & " is not a parameter for procedure " & p_name & ".")
                    End If
                    c.SetArg(nm, Evaluate(Trimmed(a.GetRange(eqAt + 1, a.Count - eqAt - 1)), p_tr))
                Else
                    If pos >= p_def.Params.Length Then Throw New InvalidOperationException("Procedure or function " & p_name & " has too many arguments specified.")
                    ' Positional arguments are still taken here after a named one. SQL Server
                    ' requires every argument after the first named one to be named as well.
                    c.SetArg(p_def.Params(pos), Evaluate(a, p_tr))
                    pos += 1
                End If
            Next
            Return c
        End Function

        ''' <summary>A procedure of this name (called without EXEC as a batch's first statement).</summary>
        Public Function IsProc(ByVal p_name As String) As Boolean
            Return m_procs.ContainsKey(p_name)
        End Function

        ''' <summary>EXEC[UTE] [@ret =] name args: runs the procedure; the result sets it returns go to p_result.</summary>
        Public Sub Execute(ByVal p_stmt As List(Of SqlNode), ByVal p_tr As SqliteTransaction, ByVal p_result As DataSet, Optional ByVal p_bare As Boolean = False)
            Dim items As List(Of SqlNode) = Trimmed(p_stmt)
            If Not p_bare Then items.RemoveAt(0)
            items = Trimmed(items)
            ' EXEC @ret = name ...
            If items.Count > 2 AndAlso items(0).Text IsNot Nothing AndAlso items(0).Text.StartsWith("@") Then
                Dim eqAt As Integer = items.FindIndex(Function(x) x.Kind = SqlKind.Op AndAlso x.Text = "=")
                ' The @ret variable is dropped and never receives a value. On SQL Server it is set
                ' to the procedure's return status.
                If eqAt > 0 Then items = Trimmed(items.GetRange(eqAt + 1, items.Count - eqAt - 1))
            End If
            If items.Count = 0 OrElse items(0).Kind <> SqlKind.Ident Then Throw New InvalidOperationException("Incorrect syntax near 'EXEC'.")
            Dim name As String = items(0).Text.Trim(""""c)
            Dim def As ProcDef = Nothing
            If Not m_procs.TryGetValue(name, def) Then Throw New InvalidOperationException("Could not find stored procedure '" & name & "'.")
            Dim rest As List(Of SqlNode) = items.GetRange(1, items.Count - 1)
            Dim c As ProcCall = BindArgs(def, name, SplitTop(rest), p_tr)
            c.Result = p_result
            CurrentTr = p_tr
            def.Body(c)
        End Sub

        ''' <summary>
        ''' name(args) of a table-valued function in the statement (at any depth): its rows go into
        ''' a TEMP table and the name and arguments become that table's name.
        ''' </summary>
        Public Sub ExpandTableFunctions(ByVal p_items As List(Of SqlNode), ByVal p_tr As SqliteTransaction)
            ' the rows of the statements before are done with
            For Each t As String In m_temps
                Using cmd As New SqliteCommand("DROP TABLE IF EXISTS temp." & t, m_conn, p_tr)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            m_temps.Clear()
            Expand(p_items, p_tr)
        End Sub

        Private Sub Expand(ByVal p_items As List(Of SqlNode), ByVal p_tr As SqliteTransaction)
            Dim i As Integer = -1
            While i + 1 < p_items.Count
                i += 1
                Dim n As SqlNode = p_items(i)
                If n.Kind = SqlKind.Group Then
                    Expand(n.Items, p_tr)
                    Continue While
                End If
                If n.Kind <> SqlKind.Ident OrElse Not m_tables.ContainsKey(n.Text) Then Continue While
                Dim g As Integer = i + 1
                While g < p_items.Count AndAlso p_items(g).Kind = SqlKind.Space
                    g += 1
                End While
                If g >= p_items.Count OrElse p_items(g).Kind <> SqlKind.Group Then Continue While
                Dim def As ProcDef = m_tables(n.Text)
                ' Each argument is evaluated once, on its own, before the statement runs, so an
                ' argument that names a column of the surrounding query fails here. SQL Server
                ' evaluates such arguments per row, as with CROSS APPLY.
                Dim c As ProcCall = BindArgs(def, n.Text, SplitTop(p_items(g).Items), p_tr)
                c.Result = New DataSet
                CurrentTr = p_tr
                def.Body(c)
                m_tempNo += 1
                Dim temp As String = "tvf_" & n.Text & "_" & m_tempNo
                m_temps.Add(temp)
                Materialise(temp, c.Result.Tables(c.Result.Tables.Count - 1), p_tr)
                p_items.RemoveRange(i, g - i + 1)
                p_items.Insert(i, New SqlNode(SqlKind.Ident, temp))
            End While
        End Sub

        Private Sub Materialise(ByVal p_name As String, ByVal p_table As DataTable, ByVal p_tr As SqliteTransaction)
            Dim cols As New List(Of String)
            For Each col As DataColumn In p_table.Columns
                cols.Add("""" & col.ColumnName.Replace("""", """""") & """" & ColumnType(col.DataType))
            Next
            Using cmd As New SqliteCommand("DROP TABLE IF EXISTS temp." & p_name, m_conn, p_tr)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqliteCommand("CREATE TEMP TABLE " & p_name & "(" & String.Join(",", cols) & ")", m_conn, p_tr)
                cmd.ExecuteNonQuery()
            End Using
            Dim ps As New List(Of String)
            For k As Integer = 0 To cols.Count - 1
                ps.Add("@c" & k)
            Next
            For Each r As DataRow In p_table.Rows
                Using cmd As New SqliteCommand("INSERT INTO " & p_name & " VALUES(" & String.Join(",", ps) & ")", m_conn, p_tr)
                    For k As Integer = 0 To cols.Count - 1
                        cmd.Parameters.Add(New SqliteParameter("@c" & k, r(k)))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ' The declared type of a column of a function's result, as the function's columns have one: a
        ' column left untyped is read back as Object when its first value is NULL, and such a DataSet
        ' cannot be written to the client.
        Private Shared Function ColumnType(ByVal p_type As Type) As String
            Select Case Type.GetTypeCode(p_type)
                Case TypeCode.DateTime : Return " datetime"
                Case TypeCode.String : Return " nvarchar"
                Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal : Return " float"
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte, TypeCode.Boolean : Return " int"
            End Select
            Return ""
        End Function

        ''' <summary>The procedures and functions written so far (SqlProcedures.*.vb).</summary>
        Private Sub RegisterAll()
            RegisterRoomState()
            RegisterOrders()
            RegisterHandOver()
            RegisterBook()
            RegisterReports()
            RegisterNight()
            RegisterMore()
            RegisterFrontDesk()
            RegisterStock()
            RegisterTables()
            RegisterPayForSet()
        End Sub

    End Class

End Namespace
