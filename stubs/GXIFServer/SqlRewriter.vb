' Stand-in for the SQL Server behind the chain's GXIF web service: turns the T-SQL forms that the
' program's SQL uses and SQLite lacks (TOP n, GetDate(), DateDiff/DateAdd/DatePart with a unit,
' Convert, Cast, Len, IsNull, Str, Left/Right, string +, date arithmetic, [brackets], N'..',
' DELETE without FROM, IDENTITY columns) into SQLite's forms, and declares the datetime columns
' of the tables it creates with the collation SQLDATE (SqlDateCollation). It works on tokens, not
' on whole statements.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text

Namespace GXIFServer

    Friend Enum SqlKind
        Space
        Str
        Ident
        Num
        Op
        Comma
        Semi
        Group
        Raw
    End Enum

    Friend Class SqlNode
        Public Kind As SqlKind
        Public Text As String
        Public Items As List(Of SqlNode)
        ' S string, D date, N number, ? unknown
        Public TypeTag As Char = "?"c

        Public Sub New(ByVal p_kind As SqlKind, ByVal p_text As String, Optional ByVal p_type As Char = "?"c)
            Kind = p_kind
            Text = p_text
            TypeTag = p_type
        End Sub

        Public Function Render() As String
            If Kind = SqlKind.Group Then Return "(" & SqlRewriter.RenderList(Items) & ")"
            Return Text
        End Function

        Public Function IsWord(ByVal p_word As String) As Boolean
            Return Kind = SqlKind.Ident AndAlso String.Equals(Text, p_word, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Friend Class SqlRewriter

        ' Column name -> type tag (S/D/N), from the database's own tables. Used to tell string +
        ' and date arithmetic from number +.
        Public ColumnTypes As New Dictionary(Of String, Char)(StringComparer.OrdinalIgnoreCase)

        Private Shared ReadOnly s_keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER",
            "CROSS", "FULL", "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "IN", "IS", "LIKE", "BETWEEN",
            "CASE", "WHEN", "THEN", "ELSE", "END", "SET", "VALUES", "INTO", "INSERT", "UPDATE", "DELETE",
            "DISTINCT", "TOP", "ASC", "DESC", "EXISTS", "IF", "BEGIN", "LIMIT", "EXCEPT", "INTERSECT", "ESCAPE"}

        Private Shared ReadOnly s_statementStarts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "IF", "ELSE", "BEGIN", "END", "CREATE", "DROP", "ALTER", "EXEC", "EXECUTE"}

#Region "Tokens"
        Public Shared Function RenderList(ByVal p_items As List(Of SqlNode)) As String
            Dim sb As New StringBuilder
            For Each n As SqlNode In p_items
                sb.Append(n.Render())
            Next
            Return sb.ToString()
        End Function

        Private Shared Function IsIdentChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse c = "$"c
        End Function

        ''' <summary>Splits the text into tokens and nests the parenthesised parts as groups.</summary>
        Public Shared Function Parse(ByVal p_sql As String) As List(Of SqlNode)
            Dim root As New List(Of SqlNode)
            Dim stack As New Stack(Of List(Of SqlNode))
            Dim cur As List(Of SqlNode) = root
            Dim i As Integer = 0
            Dim n As Integer = p_sql.Length
            While i < n
                Dim c As Char = p_sql(i)
                If Char.IsWhiteSpace(c) Then
                    While i < n AndAlso Char.IsWhiteSpace(p_sql(i))
                        i += 1
                    End While
                    cur.Add(New SqlNode(SqlKind.Space, " "))
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso p_sql(i + 1) = "-"c Then
                    While i < n AndAlso p_sql(i) <> vbLf
                        i += 1
                    End While
                    cur.Add(New SqlNode(SqlKind.Space, " "))
                ElseIf c = "/"c AndAlso i + 1 < n AndAlso p_sql(i + 1) = "*"c Then
                    Dim e As Integer = p_sql.IndexOf("*/", i + 2)
                    i = If(e < 0, n, e + 2)
                    cur.Add(New SqlNode(SqlKind.Space, " "))
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso p_sql(i + 1) = "'"c) Then
                    If c <> "'"c Then i += 1
                    Dim sb As New StringBuilder("'")
                    i += 1
                    While i < n
                        If p_sql(i) = "'"c Then
                            If i + 1 < n AndAlso p_sql(i + 1) = "'"c Then
                                sb.Append("''")
                                i += 2
                                Continue While
                            End If
                            i += 1
                            Exit While
                        End If
                        sb.Append(p_sql(i))
                        i += 1
                    End While
                    sb.Append("'")
                    cur.Add(New SqlNode(SqlKind.Str, sb.ToString(), "S"c))
                ElseIf c = "["c OrElse c = """"c OrElse IsIdentChar(c) AndAlso Not Char.IsDigit(c) Then
                    Dim sb As New StringBuilder
                    Do
                        If p_sql(i) = "["c OrElse p_sql(i) = """"c Then
                            Dim closeCh As Char = If(p_sql(i) = "["c, "]"c, """"c)
                            ' The first closing ] or quote ends the name. The doubled ]] or ""
                            ' that SQL Server reads as one literal character inside a delimited
                            ' name is therefore not recognised.
                            Dim e As Integer = p_sql.IndexOf(closeCh, i + 1)
                            If e < 0 Then e = n
                            sb.Append("""").Append(p_sql.Substring(i + 1, e - i - 1)).Append("""")
                            i = Math.Min(e + 1, n)
                        ElseIf p_sql(i) = "*"c Then
                            sb.Append("*")
                            i += 1
                        Else
                            While i < n AndAlso IsIdentChar(p_sql(i))
                                sb.Append(p_sql(i))
                                i += 1
                            End While
                        End If
                        If i + 1 < n AndAlso p_sql(i) = "."c AndAlso (IsIdentChar(p_sql(i + 1)) OrElse p_sql(i + 1) = "["c OrElse p_sql(i + 1) = "*"c) Then
                            sb.Append(".")
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    Dim ident As String = sb.ToString()
                    ' the dbo schema of SQL Server is SQLite's main database
                    If ident.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then ident = ident.Substring(4)
                    If ident.StartsWith("""dbo"".", StringComparison.OrdinalIgnoreCase) Then ident = ident.Substring(6)
                    cur.Add(New SqlNode(SqlKind.Ident, ident))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(p_sql(i + 1))) Then
                    Dim s As Integer = i
                    While i < n AndAlso (Char.IsDigit(p_sql(i)) OrElse p_sql(i) = "."c)
                        i += 1
                    End While
                    If i < n AndAlso (p_sql(i) = "e"c OrElse p_sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(p_sql(i + 1)) OrElse p_sql(i + 1) = "-"c OrElse p_sql(i + 1) = "+"c) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(p_sql(i))
                            i += 1
                        End While
                    End If
                    cur.Add(New SqlNode(SqlKind.Num, p_sql.Substring(s, i - s), "N"c))
                    ' SQL Server ends a number at a letter ("=0Order By"); SQLite needs the space
                    If i < n AndAlso Char.IsLetter(p_sql(i)) AndAlso Char.ToUpper(p_sql(i)) <> "X"c Then cur.Add(New SqlNode(SqlKind.Space, " "))
                ElseIf c = "("c Then
                    Dim g As New SqlNode(SqlKind.Group, Nothing)
                    g.Items = New List(Of SqlNode)
                    cur.Add(g)
                    stack.Push(cur)
                    cur = g.Items
                    i += 1
                ElseIf c = ")"c Then
                    ' A surplus closing parenthesis is dropped without error, where SQL Server
                    ' reports incorrect syntax.
                    If stack.Count > 0 Then cur = stack.Pop()
                    i += 1
                ElseIf c = ","c Then
                    cur.Add(New SqlNode(SqlKind.Comma, ","))
                    i += 1
                ElseIf c = ";"c Then
                    cur.Add(New SqlNode(SqlKind.Semi, ";"))
                    i += 1
                Else
                    Dim two As String = If(i + 1 < n, p_sql.Substring(i, 2), "")
                    If two = "<>" OrElse two = "!=" OrElse two = ">=" OrElse two = "<=" OrElse two = "!<" OrElse two = "!>" OrElse two = "||" Then
                        cur.Add(New SqlNode(SqlKind.Op, two))
                        i += 2
                    Else
                        cur.Add(New SqlNode(SqlKind.Op, c.ToString()))
                        i += 1
                    End If
                End If
            End While
            Return root
        End Function

        Private Shared Function NextIndex(ByVal p_items As List(Of SqlNode), ByVal p_from As Integer) As Integer
            Dim i As Integer = p_from
            While i < p_items.Count AndAlso p_items(i).Kind = SqlKind.Space
                i += 1
            End While
            Return i
        End Function

        Private Shared Function PrevIndex(ByVal p_items As List(Of SqlNode), ByVal p_from As Integer) As Integer
            Dim i As Integer = p_from
            While i >= 0 AndAlso p_items(i).Kind = SqlKind.Space
                i -= 1
            End While
            Return i
        End Function

        ''' <summary>Splits a group's items at its top-level commas.</summary>
        Private Shared Function SplitArgs(ByVal p_items As List(Of SqlNode)) As List(Of String)
            Dim args As New List(Of String)
            Dim sb As New StringBuilder
            For Each n As SqlNode In p_items
                If n.Kind = SqlKind.Comma Then
                    args.Add(sb.ToString().Trim())
                    sb.Clear()
                Else
                    sb.Append(n.Render())
                End If
            Next
            args.Add(sb.ToString().Trim())
            Return args
        End Function

        Private Shared Function FirstArgNode(ByVal p_items As List(Of SqlNode)) As SqlNode
            Dim r As SqlNode = Nothing
            For Each n As SqlNode In p_items
                If n.Kind = SqlKind.Comma Then Exit For
                If n.Kind <> SqlKind.Space Then
                    If r IsNot Nothing Then Return New SqlNode(SqlKind.Raw, "", "?"c)
                    r = n
                End If
            Next
            Return r
        End Function
#End Region

#Region "Statements"
        ''' <summary>
        ''' Cuts a T-SQL batch into its statements: at semicolons and where a statement keyword
        ''' (INSERT, UPDATE, DELETE, IF, ELSE, a SELECT that follows no UNION or INSERT) begins at the top level.
        ''' </summary>
        Public Shared Function SplitStatements(ByVal p_items As List(Of SqlNode)) As List(Of List(Of SqlNode))
            Dim result As New List(Of List(Of SqlNode))
            Dim cur As New List(Of SqlNode)
            Dim curFirst As String = ""
            Dim hadValues As Boolean = False
            Dim caseDepth As Integer = 0
            For i As Integer = 0 To p_items.Count - 1
                Dim n As SqlNode = p_items(i)
                If n.Kind = SqlKind.Semi Then
                    If curFirst <> "" Then result.Add(cur)
                    cur = New List(Of SqlNode)
                    curFirst = ""
                    hadValues = False
                    Continue For
                End If
                Dim starts As Boolean = False
                ' CASE ... ELSE ... END inside a statement
                If n.IsWord("CASE") Then caseDepth += 1
                If caseDepth > 0 AndAlso (n.IsWord("ELSE") OrElse n.IsWord("END")) Then
                    If n.IsWord("END") Then caseDepth -= 1
                    cur.Add(n)
                    Continue For
                End If
                If n.Kind = SqlKind.Ident AndAlso s_statementStarts.Contains(n.Text) AndAlso curFirst <> "" Then
                    starts = True
                    Dim p As Integer = PrevIndex(p_items, i - 1)
                    Dim prevWord As String = If(p >= 0 AndAlso p_items(p).Kind = SqlKind.Ident, p_items(p).Text.ToUpperInvariant(), "")
                    If n.IsWord("SELECT") Then
                        If prevWord = "UNION" OrElse prevWord = "ALL" OrElse prevWord = "EXCEPT" OrElse prevWord = "INTERSECT" Then starts = False
                        If curFirst = "INSERT" AndAlso Not hadValues Then starts = False
                        If curFirst = "CREATE" Then starts = False
                    ElseIf n.IsWord("END") OrElse n.IsWord("BEGIN") OrElse n.IsWord("ELSE") Then
                        starts = True
                    ElseIf curFirst = "CREATE" OrElse curFirst = "DROP" OrElse curFirst = "ALTER" Then
                        starts = False
                    End If
                    ' IF EXISTS (...) stays one piece up to its statement.
                    If curFirst = "IF" Then
                        result.Add(cur)
                        cur = New List(Of SqlNode)
                        curFirst = ""
                        hadValues = False
                        starts = False
                    End If
                End If
                If starts Then
                    result.Add(cur)
                    cur = New List(Of SqlNode)
                    curFirst = ""
                    hadValues = False
                End If
                If curFirst = "" AndAlso n.Kind <> SqlKind.Space Then
                    curFirst = If(n.Kind = SqlKind.Ident, n.Text.ToUpperInvariant(), "?")
                End If
                If n.IsWord("VALUES") OrElse n.IsWord("SELECT") Then hadValues = True
                If curFirst = "IF" OrElse curFirst = "ELSE" OrElse curFirst = "BEGIN" OrElse curFirst = "END" Then
                    If curFirst <> "IF" Then
                        cur.Add(n)
                        result.Add(cur)
                        cur = New List(Of SqlNode)
                        curFirst = ""
                        Continue For
                    End If
                End If
                cur.Add(n)
            Next
            If curFirst <> "" Then result.Add(cur)
            Return result
        End Function
#End Region

#Region "Rewriting"
        ''' <summary>Rewrites one statement (its tokens) into SQLite's text.</summary>
        Public Function RewriteStatement(ByVal p_items As List(Of SqlNode)) As String
            Dim items As List(Of SqlNode) = Rewrite(p_items)
            ' DELETE Table WHERE ... -> DELETE FROM Table WHERE ...
            Dim f As Integer = NextIndex(items, 0)
            If f < items.Count AndAlso items(f).IsWord("DELETE") Then
                Dim s As Integer = NextIndex(items, f + 1)
                If s < items.Count AndAlso items(s).Kind = SqlKind.Ident AndAlso Not items(s).IsWord("FROM") Then
                    Dim fr As Integer = NextIndex(items, s + 1)
                    If fr < items.Count AndAlso items(fr).IsWord("FROM") Then
                        ' DELETE T FROM T a, U b WHERE ... -> DELETE FROM T WHERE rowid IN (SELECT a.rowid FROM T a, U b WHERE ...)
                        Dim target As String = items(s).Text
                        Dim table As String = target
                        Dim aliasName As String = target
                        For k As Integer = fr + 1 To items.Count - 1
                            If items(k).Kind <> SqlKind.Ident OrElse s_keywords.Contains(items(k).Text) Then Continue For
                            Dim nx As Integer = NextIndex(items, k + 1)
                            If nx < items.Count AndAlso items(nx).IsWord("AS") Then nx = NextIndex(items, nx + 1)
                            Dim nxIsAlias As Boolean = nx < items.Count AndAlso items(nx).Kind = SqlKind.Ident AndAlso Not s_keywords.Contains(items(nx).Text)
                            If Not nxIsAlias Then Continue For
                            If String.Equals(items(k).Text, target, StringComparison.OrdinalIgnoreCase) Then
                                aliasName = items(nx).Text
                                Exit For
                            End If
                            If String.Equals(items(nx).Text, target, StringComparison.OrdinalIgnoreCase) Then
                                table = items(k).Text
                                Exit For
                            End If
                        Next
                        Dim rest As String = RenderList(items.GetRange(fr, items.Count - fr))
                        items = New List(Of SqlNode) From {New SqlNode(SqlKind.Raw, "DELETE FROM " & table & " WHERE rowid IN (SELECT " & aliasName & ".rowid " & rest & ")")}
                    Else
                        items.Insert(s, New SqlNode(SqlKind.Raw, "FROM "))
                    End If
                End If
            End If
            ' UPDATE T SET x=a.y FROM T a, U b WHERE ... -> UPDATE T SET x=y WHERE rowid IN (SELECT a.rowid FROM T a, U b WHERE ...):
            ' SQLite would take the T of the FROM list for a second copy of the table and update every row.
            If f < items.Count AndAlso items(f).IsWord("UPDATE") Then
                Dim s As Integer = NextIndex(items, f + 1)
                Dim fr As Integer = s + 1
                Do While fr < items.Count AndAlso Not items(fr).IsWord("FROM")
                    fr += 1
                Loop
                If s < items.Count AndAlso items(s).Kind = SqlKind.Ident AndAlso fr < items.Count Then
                    Dim target As String = items(s).Text
                    Dim aliasName As String = Nothing
                    For k As Integer = fr + 1 To items.Count - 1
                        If items(k).IsWord("WHERE") Then Exit For
                        If Not String.Equals(items(k).Text, target, StringComparison.OrdinalIgnoreCase) Then Continue For
                        Dim nx As Integer = NextIndex(items, k + 1)
                        If nx < items.Count AndAlso items(nx).IsWord("AS") Then nx = NextIndex(items, nx + 1)
                        If nx < items.Count AndAlso items(nx).Kind = SqlKind.Ident AndAlso Not s_keywords.Contains(items(nx).Text) Then aliasName = items(nx).Text Else aliasName = target
                        Exit For
                    Next
                    Dim setPart As List(Of SqlNode) = items.GetRange(s + 1, fr - s - 1)
                    ' only when the SET part names no column of the other tables
                    If aliasName IsNot Nothing AndAlso Not setPart.Any(Function(n) n.Kind = SqlKind.Ident AndAlso n.Text.Contains(".") AndAlso Not n.Text.StartsWith(aliasName & ".", StringComparison.OrdinalIgnoreCase)) Then
                        For Each n As SqlNode In setPart
                            If n.Kind = SqlKind.Ident AndAlso n.Text.StartsWith(aliasName & ".", StringComparison.OrdinalIgnoreCase) Then n.Text = n.Text.Substring(aliasName.Length + 1)
                        Next
                        Dim rest As String = RenderList(items.GetRange(fr, items.Count - fr))
                        items = New List(Of SqlNode) From {New SqlNode(SqlKind.Raw, "UPDATE " & target & " " & RenderList(setPart) & " WHERE rowid IN (SELECT " & aliasName & ".rowid " & rest & ")")}
                    End If
                End If
            End If
            ' INSERT Table(...) VALUES ... -> INSERT INTO Table(...) VALUES ...
            If f < items.Count AndAlso items(f).IsWord("INSERT") Then
                Dim s As Integer = NextIndex(items, f + 1)
                If s < items.Count AndAlso items(s).Kind = SqlKind.Ident AndAlso Not items(s).IsWord("INTO") Then
                    items.Insert(s, New SqlNode(SqlKind.Raw, "INTO "))
                End If
            End If
            If f < items.Count AndAlso items(f).IsWord("CREATE") Then items = RewriteCreateTable(items)
            Return RenderList(items).Trim()
        End Function

        Private Function Rewrite(ByVal p_items As List(Of SqlNode)) As List(Of SqlNode)
            Dim items As New List(Of SqlNode)(p_items)
            For Each n As SqlNode In items
                If n.Kind = SqlKind.Group Then
                    n.Items = Rewrite(n.Items)
                    n.TypeTag = ChainType(n.Items)
                ElseIf n.Kind = SqlKind.Ident Then
                    n.TypeTag = IdentType(n.Text)
                ElseIf n.Kind = SqlKind.Str Then
                    n.Text = NormalizeDateLiteral(n.Text)
                End If
            Next
            RewriteFunctions(items)
            DropNoLock(items)
            RewriteTop(items)
            RewriteChains(items)
            Return items
        End Function

        Private Function IdentType(ByVal p_name As String) As Char
            If String.Equals(p_name, "CURRENT_TIMESTAMP", StringComparison.OrdinalIgnoreCase) Then Return "D"c
            Dim nm As String = p_name
            Dim dot As Integer = nm.LastIndexOf("."c)
            If dot >= 0 Then nm = nm.Substring(dot + 1)
            nm = nm.Trim(""""c)
            Dim t As Char
            If ColumnTypes.TryGetValue(nm, t) Then Return t
            Return "?"c
        End Function

        ''' <summary>'2024-1-5 8:03' -> '2024-01-05 08:03:00', so that text dates compare in order.</summary>
        Private Shared Function NormalizeDateLiteral(ByVal p_lit As String) As String
            Dim inner As String = p_lit.Substring(1, p_lit.Length - 2)
            If Not System.Text.RegularExpressions.Regex.IsMatch(inner, "^\d{4}[-/]\d{1,2}[-/]\d{1,2}( +\d{1,2}:\d{1,2}(:\d{1,2}(\.\d+)?)?)?$") Then Return p_lit
            Dim d As DateTime
            If Not DateTime.TryParse(inner.Replace("/"c, "-"c), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return p_lit
            If inner.Contains(":") Then Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            Return "'" & d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
        End Function

        Private Shared Function UnitName(ByVal p_unit As String) As String
            Select Case p_unit.Trim().Trim("'"c).ToLowerInvariant()
                Case "yy", "yyyy", "year" : Return "year"
                Case "qq", "q", "quarter" : Return "quarter"
                Case "mm", "m", "month" : Return "month"
                Case "dy", "y", "dayofyear" : Return "dayofyear"
                Case "dd", "d", "day" : Return "day"
                Case "wk", "ww", "week" : Return "week"
                Case "dw", "w", "weekday" : Return "weekday"
                Case "hh", "hour" : Return "hour"
                Case "mi", "n", "minute" : Return "minute"
                Case "ss", "s", "second" : Return "second"
                Case "ms", "millisecond" : Return "millisecond"
            End Select
            ' Units that SQL Server also accepts, such as microsecond, nanosecond or iso_week, are
            ' rejected here with NotSupportedException.
            Throw New NotSupportedException("date unit " & p_unit)
        End Function

        Private Shared Function DateAddSql(ByVal p_unit As String, ByVal p_num As String, ByVal p_date As String) As String
            Select Case UnitName(p_unit)
                Case "year" : Return "datetime(" & p_date & ",(" & p_num & ")||' years')"
                Case "quarter" : Return "datetime(" & p_date & ",((" & p_num & ")*3)||' months')"
                ' SQLite normalises an overflowing day instead of clamping it. DATEADD(month, 1,
                ' '2024-01-31') gives 2024-03-02 here but 2024-02-29 on SQL Server, and the year
                ' and quarter cases behave the same way.
                Case "month" : Return "datetime(" & p_date & ",(" & p_num & ")||' months')"
                Case "week" : Return "datetime(" & p_date & ",((" & p_num & ")*7)||' days')"
                Case "hour" : Return "datetime(" & p_date & ",(" & p_num & ")||' hours')"
                Case "minute" : Return "datetime(" & p_date & ",(" & p_num & ")||' minutes')"
                Case "second" : Return "datetime(" & p_date & ",(" & p_num & ")||' seconds')"
                ' datetime() keeps whole seconds only, so the added milliseconds, and any fraction
                ' of a second in the date, are lost here. SQL Server's datetime keeps them.
                Case "millisecond" : Return "datetime(" & p_date & ",((" & p_num & ")/1000.0)||' seconds')"
                Case Else : Return "datetime(" & p_date & ",(" & p_num & ")||' days')"
            End Select
        End Function

        ' DATEDIFF counts the unit boundaries crossed between the two dates.
        Private Shared Function DateDiffSql(ByVal p_unit As String, ByVal p_a As String, ByVal p_b As String) As String
            Select Case UnitName(p_unit)
                Case "year"
                    Return "(CAST(strftime('%Y'," & p_b & ") AS INTEGER)-CAST(strftime('%Y'," & p_a & ") AS INTEGER))"
                Case "quarter"
                    Return "((CAST(strftime('%Y'," & p_b & ") AS INTEGER)*4+(CAST(strftime('%m'," & p_b & ") AS INTEGER)-1)/3)-(CAST(strftime('%Y'," & p_a & ") AS INTEGER)*4+(CAST(strftime('%m'," & p_a & ") AS INTEGER)-1)/3))"
                Case "month"
                    Return "((CAST(strftime('%Y'," & p_b & ") AS INTEGER)*12+CAST(strftime('%m'," & p_b & ") AS INTEGER))-(CAST(strftime('%Y'," & p_a & ") AS INTEGER)*12+CAST(strftime('%m'," & p_a & ") AS INTEGER)))"
                Case "week"
                    Return "((CAST(julianday(date(" & p_b & ")) AS INTEGER)-CAST(strftime('%w'," & p_b & ") AS INTEGER)-CAST(julianday(date(" & p_a & ")) AS INTEGER)+CAST(strftime('%w'," & p_a & ") AS INTEGER))/7)"
                Case "hour"
                    Return "((CAST(strftime('%s',strftime('%Y-%m-%d %H:00:00'," & p_b & ")) AS INTEGER)-CAST(strftime('%s',strftime('%Y-%m-%d %H:00:00'," & p_a & ")) AS INTEGER))/3600)"
                Case "minute"
                    Return "((CAST(strftime('%s',strftime('%Y-%m-%d %H:%M:00'," & p_b & ")) AS INTEGER)-CAST(strftime('%s',strftime('%Y-%m-%d %H:%M:00'," & p_a & ")) AS INTEGER))/60)"
                Case "second"
                    Return "(CAST(strftime('%s'," & p_b & ") AS INTEGER)-CAST(strftime('%s'," & p_a & ") AS INTEGER))"
                Case "millisecond"
                    Return "CAST((julianday(" & p_b & ")-julianday(" & p_a & "))*86400000 AS INTEGER)"
                Case Else
                    Return "CAST(julianday(date(" & p_b & "))-julianday(date(" & p_a & ")) AS INTEGER)"
            End Select
        End Function

        Private Shared Function DatePartSql(ByVal p_unit As String, ByVal p_date As String) As String
            Select Case UnitName(p_unit)
                Case "year" : Return "CAST(strftime('%Y'," & p_date & ") AS INTEGER)"
                Case "quarter" : Return "((CAST(strftime('%m'," & p_date & ") AS INTEGER)+2)/3)"
                Case "month" : Return "CAST(strftime('%m'," & p_date & ") AS INTEGER)"
                Case "dayofyear" : Return "CAST(strftime('%j'," & p_date & ") AS INTEGER)"
                ' SQLite's %W counts weeks that start on Monday, beginning at the year's first
                ' Monday. SQL Server's week 1 holds January 1, and its weeks start on Sunday under
                ' the default DATEFIRST. So for a year that begins on a Monday, January 1 gives 2
                ' here and 1 on SQL Server.
                Case "week" : Return "(CAST(strftime('%W'," & p_date & ") AS INTEGER)+1)"
                ' Sunday gives 1, as under SQL Server's default DATEFIRST of 7. A SET DATEFIRST in
                ' effect on SQL Server has no counterpart here.
                Case "weekday" : Return "(CAST(strftime('%w'," & p_date & ") AS INTEGER)+1)"
                Case "hour" : Return "CAST(strftime('%H'," & p_date & ") AS INTEGER)"
                Case "minute" : Return "CAST(strftime('%M'," & p_date & ") AS INTEGER)"
                Case "second" : Return "CAST(strftime('%S'," & p_date & ") AS INTEGER)"
                ' Units without a case of their own, millisecond included, fall through to the day
                ' of the month here. DATEPART(millisecond, ...) on SQL Server returns the
                ' milliseconds.
                Case Else : Return "CAST(strftime('%d'," & p_date & ") AS INTEGER)"
            End Select
        End Function

        ''' <summary>A T-SQL type name -> (SQLite cast, tag, length or -1, scale or -1).</summary>
        Private Shared Sub MapType(ByVal p_type As String, ByRef r_cast As String, ByRef r_tag As Char, ByRef r_len As Integer, ByRef r_scale As Integer)
            Dim t As String = p_type.Trim().ToLowerInvariant().Replace(" ", "")
            Dim name As String = t
            Dim args As String = ""
            Dim p As Integer = t.IndexOf("("c)
            If p >= 0 Then
                name = t.Substring(0, p)
                args = t.Substring(p + 1).TrimEnd(")"c)
            End If
            r_len = -1
            r_scale = -1
            Select Case name
                Case "varchar", "nvarchar", "char", "nchar", "text", "ntext"
                    r_cast = "TEXT"
                    r_tag = "S"c
                    If args <> "" AndAlso args <> "max" Then r_len = CInt(args)
                    If args = "" AndAlso (name = "char" OrElse name = "nchar" OrElse name = "varchar" OrElse name = "nvarchar") Then r_len = 30
                ' bit maps to a plain integer cast, so CONVERT(bit, 5) stays 5 here. SQL Server
                ' turns any nonzero value into 1.
                Case "int", "bigint", "smallint", "tinyint", "bit"
                    r_cast = "INTEGER"
                    r_tag = "N"c
                Case "decimal", "numeric", "money", "smallmoney"
                    r_cast = "REAL"
                    r_tag = "N"c
                    If args.Contains(",") Then r_scale = CInt(args.Split(","c)(1))
                    If name.EndsWith("money") Then r_scale = 4
                    ' A bare decimal or numeric with no arguments gets no rounding here. SQL
                    ' Server treats it as decimal(18,0) and rounds it to a whole number.
                    If args <> "" AndAlso Not args.Contains(",") Then r_scale = 0
                Case "float", "real"
                    r_cast = "REAL"
                    r_tag = "N"c
                Case "datetime", "smalldatetime", "date", "datetime2"
                    r_cast = "DATETIME"
                    r_tag = "D"c
                Case Else
                    r_cast = "TEXT"
                    r_tag = "S"c
            End Select
        End Sub

        Private Shared Function ConvertSql(ByVal p_type As String, ByVal p_expr As String, ByVal p_exprTag As Char, ByVal p_style As String) As SqlNode
            Dim cast As String = Nothing, tag As Char, len As Integer, scale As Integer
            MapType(p_type, cast, tag, len, scale)
            Dim s As String
            Select Case cast
                Case "TEXT"
                    ' A style given with a non-date expression still formats that expression as a
                    ' date here. SQL Server applies its float and money styles to such values
                    ' instead.
                    If p_exprTag = "D"c OrElse p_style <> "" Then
                        Dim fmt As String
                        Select Case p_style.Trim()
                            Case "23", "" : fmt = "%Y-%m-%d"
                            ' Styles 121 and 126 lose their milliseconds here, and 126 also loses
                            ' its T separator. Any other style, such as 101 or 103, falls back to
                            ' yyyy-mm-dd hh:mm:ss rather than SQL Server's own layout for that
                            ' style.
                            Case "120", "20", "121", "21", "126" : fmt = "%Y-%m-%d %H:%M:%S"
                            Case "108", "8", "24" : fmt = "%H:%M:%S"
                            Case "102" : fmt = "%Y.%m.%d"
                            Case "111" : fmt = "%Y/%m/%d"
                            Case "112" : fmt = "%Y%m%d"
                            Case Else : fmt = "%Y-%m-%d %H:%M:%S"
                        End Select
                        ' CONVERT(varchar, date) with no style gives yyyy-mm-dd hh:mm:ss here. SQL
                        ' Server's default style 0 gives the form mon dd yyyy hh:miAM instead.
                        If p_exprTag = "D"c AndAlso p_style = "" Then fmt = "%Y-%m-%d %H:%M:%S"
                        s = "strftime('" & fmt & "'," & p_expr & ")"
                    Else
                        s = "CAST(" & p_expr & " AS TEXT)"
                    End If
                    If len > 0 Then s = "substr(" & s & ",1," & len & ")"
                Case "DATETIME"
                    ' SQLite's datetime() returns NULL for text it cannot read and reads a number
                    ' as a Julian day number. SQL Server raises a conversion error for bad text
                    ' and counts a number as days from 1900-01-01.
                    s = "datetime(" & p_expr & ")"
                Case "INTEGER"
                    ' In SQLite, text with no leading number casts to 0 instead of raising SQL
                    ' Server's conversion error.
                    s = "CAST(" & p_expr & " AS INTEGER)"
                Case Else
                    s = "CAST(" & p_expr & " AS REAL)"
                    If scale >= 0 Then s = "round(" & s & "," & scale & ")"
            End Select
            Return New SqlNode(SqlKind.Raw, s, tag)
        End Function

        Private Shared Function StrSql(ByVal p_args As List(Of String)) As String
            Dim len As String = If(p_args.Count > 1, p_args(1), "10")
            Dim dec As String = If(p_args.Count > 2, p_args(2), "0")
            ' printf widens the field when the number does not fit. SQL Server's STR fills the
            ' given length with asterisks instead.
            Return "printf('%" & len & "." & dec & "f'," & p_args(0) & ")"
        End Function

        Private Sub RewriteFunctions(ByVal p_items As List(Of SqlNode))
            Dim i As Integer = 0
            While i < p_items.Count
                Dim n As SqlNode = p_items(i)
                If n.Kind = SqlKind.Ident AndAlso n.IsWord("CURRENT_TIMESTAMP") Then
                    p_items(i) = New SqlNode(SqlKind.Raw, "datetime('now','localtime')", "D"c)
                    i += 1
                    Continue While
                End If
                If n.Kind <> SqlKind.Ident Then
                    i += 1
                    Continue While
                End If
                Dim g As Integer = NextIndex(p_items, i + 1)
                If g >= p_items.Count OrElse p_items(g).Kind <> SqlKind.Group Then
                    i += 1
                    Continue While
                End If
                Dim grp As SqlNode = p_items(g)
                Dim a As List(Of String) = SplitArgs(grp.Items)
                Dim first As SqlNode = FirstArgNode(grp.Items)
                Dim firstTag As Char = If(first Is Nothing, "?"c, first.TypeTag)
                Dim r As SqlNode = Nothing
                Select Case n.Text.ToUpperInvariant()
                    ' SQLite's datetime() has whole seconds only, so GETDATE and CURRENT_TIMESTAMP
                    ' carry no fraction of a second here, unlike on SQL Server.
                    Case "GETDATE" : r = New SqlNode(SqlKind.Raw, "datetime('now','localtime')", "D"c)
                    Case "GETUTCDATE" : r = New SqlNode(SqlKind.Raw, "datetime('now')", "D"c)
                    Case "ISNULL" : r = New SqlNode(SqlKind.Raw, "ifnull(" & a(0) & "," & a(1) & ")", firstTag)
                    Case "LEN" : r = New SqlNode(SqlKind.Raw, "length(rtrim(" & a(0) & "))", "N"c)
                    ' length() counts characters, while SQL Server's DATALENGTH counts bytes, for
                    ' example two per character of an nvarchar value.
                    Case "DATALENGTH" : r = New SqlNode(SqlKind.Raw, "length(" & a(0) & ")", "N"c)
                    Case "LEFT" : r = New SqlNode(SqlKind.Raw, "substr(" & a(0) & ",1," & a(1) & ")", "S"c)
                    ' RIGHT(x, 0) becomes substr(x, -(0)), which SQLite reads as a start of 0, so
                    ' it returns the whole string. SQL Server returns an empty string.
                    Case "RIGHT" : r = New SqlNode(SqlKind.Raw, "substr(" & a(0) & ",-(" & a(1) & "))", "S"c)
                    Case "SUBSTRING" : r = New SqlNode(SqlKind.Raw, "substr(" & a(0) & "," & a(1) & "," & a(2) & ")", "S"c)
                    ' Only the first two arguments are used. The optional start position of SQL
                    ' Server's CHARINDEX is dropped, so the search always begins at the first
                    ' character.
                    Case "CHARINDEX" : r = New SqlNode(SqlKind.Raw, "instr(" & a(1) & "," & a(0) & ")", "N"c)
                    Case "LTRIM", "RTRIM", "UPPER", "LOWER", "REPLACE", "CHAR", "TRIM"
                        grp.TypeTag = "S"c
                        n.TypeTag = "S"c
                        r = New SqlNode(SqlKind.Raw, n.Text & grp.Render(), "S"c)
                    Case "STR" : r = New SqlNode(SqlKind.Raw, StrSql(a), "S"c)
                    Case "DATEADD" : r = New SqlNode(SqlKind.Raw, DateAddSql(a(0), a(1), a(2)), "D"c)
                    Case "DATEDIFF" : r = New SqlNode(SqlKind.Raw, DateDiffSql(a(0), a(1), a(2)), "N"c)
                    Case "DATEPART" : r = New SqlNode(SqlKind.Raw, DatePartSql(a(0), a(1)), "N"c)
                    Case "YEAR" : r = New SqlNode(SqlKind.Raw, DatePartSql("year", a(0)), "N"c)
                    Case "MONTH" : r = New SqlNode(SqlKind.Raw, DatePartSql("month", a(0)), "N"c)
                    Case "DAY" : r = New SqlNode(SqlKind.Raw, DatePartSql("day", a(0)), "N"c)
                    Case "CONVERT"
                        ' CONVERT(type, expr [, style]); the type's own (n) was a group, so it is in a(0).
                        Dim exprTag As Char = ArgTag(grp.Items, 1)
                        r = ConvertSql(a(0), a(1), exprTag, If(a.Count > 2, a(2), ""))
                    Case "CAST"
                        Dim asAt As Integer = -1
                        For k As Integer = grp.Items.Count - 1 To 0 Step -1
                            If grp.Items(k).IsWord("AS") Then
                                asAt = k
                                Exit For
                            End If
                        Next
                        If asAt > 0 Then
                            Dim exprItems As List(Of SqlNode) = grp.Items.GetRange(0, asAt)
                            Dim typeText As String = RenderList(grp.Items.GetRange(asAt + 1, grp.Items.Count - asAt - 1))
                            r = ConvertSql(typeText, RenderList(exprItems).Trim(), ChainType(exprItems), "")
                        End If
                    Case "SUM", "AVG", "COUNT", "ABS", "ROUND", "FLOOR", "CEILING"
                        n.TypeTag = "N"c
                        r = New SqlNode(SqlKind.Raw, If(n.IsWord("CEILING"), "ceiling", n.Text) & grp.Render(), "N"c)
                    Case "MAX", "MIN"
                        r = New SqlNode(SqlKind.Raw, n.Text & grp.Render(), firstTag)
                End Select
                If r IsNot Nothing Then
                    p_items.RemoveRange(i, g - i + 1)
                    p_items.Insert(i, r)
                End If
                i += 1
            End While
        End Sub

        Private Function ArgTag(ByVal p_items As List(Of SqlNode), ByVal p_index As Integer) As Char
            Dim k As Integer = 0
            Dim part As New List(Of SqlNode)
            For Each n As SqlNode In p_items
                If n.Kind = SqlKind.Comma Then
                    If k = p_index Then Exit For
                    k += 1
                    part.Clear()
                ElseIf k = p_index Then
                    part.Add(n)
                End If
            Next
            Return ChainType(part)
        End Function

        ' WITH (NOLOCK) and (NOLOCK) table hints
        Private Shared Sub DropNoLock(ByVal p_items As List(Of SqlNode))
            For i As Integer = p_items.Count - 1 To 0 Step -1
                Dim n As SqlNode = p_items(i)
                If n.Kind = SqlKind.Group AndAlso n.Items.Count > 0 AndAlso RenderList(n.Items).Trim().ToUpperInvariant() = "NOLOCK" Then
                    p_items.RemoveAt(i)
                    Dim p As Integer = PrevIndex(p_items, i - 1)
                    If p >= 0 AndAlso p_items(p).IsWord("WITH") Then p_items.RemoveAt(p)
                End If
            Next
        End Sub

        ''' <summary>SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n (wrapped when a UNION follows).</summary>
        Private Shared Sub RewriteTop(ByVal p_items As List(Of SqlNode))
            Dim i As Integer = 0
            While i < p_items.Count
                If p_items(i).IsWord("SELECT") Then
                    Dim t As Integer = NextIndex(p_items, i + 1)
                    If t < p_items.Count AndAlso (p_items(t).IsWord("DISTINCT") OrElse p_items(t).IsWord("ALL")) Then t = NextIndex(p_items, t + 1)
                    If t < p_items.Count AndAlso p_items(t).IsWord("TOP") Then
                        Dim v As Integer = NextIndex(p_items, t + 1)
                        ' Only the token after TOP is taken as the limit. TOP n PERCENT and WITH
                        ' TIES are not carried over as SQL Server reads them.
                        Dim limit As String = p_items(v).Render()
                        p_items.RemoveRange(t, v - t + 1)
                        Dim e As Integer = i + 1
                        Dim union As Boolean = False
                        While e < p_items.Count
                            If p_items(e).IsWord("UNION") OrElse p_items(e).IsWord("EXCEPT") OrElse p_items(e).IsWord("INTERSECT") Then
                                union = True
                                Exit While
                            End If
                            e += 1
                        End While
                        If union Then
                            Dim inner As String = RenderList(p_items.GetRange(i, e - i)).TrimEnd()
                            p_items.RemoveRange(i, e - i)
                            p_items.Insert(i, New SqlNode(SqlKind.Raw, "SELECT * FROM (" & inner & " LIMIT " & limit & ") "))
                        Else
                            p_items.Insert(e, New SqlNode(SqlKind.Raw, " LIMIT " & limit))
                        End If
                    End If
                End If
                i += 1
            End While
        End Sub

        Private Shared Function IsChainBreak(ByVal n As SqlNode) As Boolean
            Select Case n.Kind
                Case SqlKind.Comma, SqlKind.Semi : Return True
                Case SqlKind.Ident : Return s_keywords.Contains(n.Text)
                Case SqlKind.Op
                    Return Not (n.Text = "+" OrElse n.Text = "-" OrElse n.Text = "*" OrElse n.Text = "/" OrElse n.Text = "%")
            End Select
            Return False
        End Function

        ''' <summary>The type of a list that holds one expression (else ?).</summary>
        Private Function ChainType(ByVal p_items As List(Of SqlNode)) As Char
            Dim tag As Char = "?"c
            Dim started As Boolean = False
            Dim expectOperand As Boolean = True
            For Each n As SqlNode In p_items
                If n.Kind = SqlKind.Space Then Continue For
                If IsChainBreak(n) Then Return "?"c
                If n.Kind = SqlKind.Op Then
                    If n.Text = "*" OrElse n.Text = "/" OrElse n.Text = "%" Then tag = "N"c
                    expectOperand = True
                    Continue For
                End If
                If Not expectOperand Then Return "?"c
                If Not started Then
                    tag = n.TypeTag
                    started = True
                End If
                expectOperand = False
            Next
            Return tag
        End Function

        ''' <summary>
        ''' Left to right through each run of + and -: + with a string side becomes ||, and + or -
        ''' with a date side becomes julianday arithmetic (a date minus a date is a date from 1900-01-01,
        ''' as SQL Server gives it).
        ''' </summary>
        Private Sub RewriteChains(ByVal p_items As List(Of SqlNode))
            Dim i As Integer = 0
            While i < p_items.Count
                ' find an operand start
                Dim s As Integer = NextIndex(p_items, i)
                If s >= p_items.Count Then Exit While
                If IsChainBreak(p_items(s)) OrElse p_items(s).Kind = SqlKind.Op Then
                    i = s + 1
                    Continue While
                End If
                ' operand = s..e (through * / %)
                Dim e As Integer = OperandEnd(p_items, s)
                Dim leftText As String = RenderList(p_items.GetRange(s, e - s + 1))
                Dim leftTag As Char = If(e = s, p_items(s).TypeTag, "N"c)
                Dim changed As Boolean = False
                Dim j As Integer = NextIndex(p_items, e + 1)
                Dim lastEnd As Integer = e
                While j < p_items.Count AndAlso p_items(j).Kind = SqlKind.Op AndAlso (p_items(j).Text = "+" OrElse p_items(j).Text = "-")
                    Dim rs As Integer = NextIndex(p_items, j + 1)
                    If rs >= p_items.Count OrElse IsChainBreak(p_items(rs)) Then Exit While
                    Dim re As Integer = OperandEnd(p_items, rs)
                    Dim rightNodes As List(Of SqlNode) = p_items.GetRange(rs, re - rs + 1)
                    Dim rightText As String = RenderList(rightNodes)
                    Dim rightTag As Char = If(re = rs, p_items(rs).TypeTag, "N"c)
                    If p_items(rs).Kind = SqlKind.Op Then rightTag = "N"c
                    Dim op As String = p_items(j).Text
                    If op = "+" AndAlso ((leftTag = "S"c AndAlso rightTag <> "N"c AndAlso rightTag <> "D"c) OrElse (rightTag = "S"c AndAlso leftTag <> "N"c AndAlso leftTag <> "D"c)) Then
                        leftText = leftText & "||" & rightText
                        leftTag = "S"c
                        changed = True
                    ElseIf leftTag = "D"c OrElse (rightTag = "D"c AndAlso op = "+") Then
                        Dim d As String = If(leftTag = "D"c, leftText, rightText)
                        Dim other As String = If(leftTag = "D"c, rightText, leftText)
                        Dim otherTag As Char = If(leftTag = "D"c, rightTag, leftTag)
                        If otherTag = "S"c AndAlso rightNodes.Count = 1 AndAlso rightNodes(0).Kind = SqlKind.Str Then
                            other = DaysOfLiteral(rightNodes(0).Text)
                            otherTag = "N"c
                        End If
                        If otherTag = "D"c AndAlso op = "-" Then
                            leftText = "datetime(julianday('1900-01-01')+julianday(" & d & ")-julianday(" & other & "))"
                        Else
                            leftText = "datetime(julianday(" & d & ")" & op & "(" & other & "))"
                        End If
                        leftTag = "D"c
                        changed = True
                    Else
                        leftText = leftText & op & rightText
                        leftTag = If(leftTag = "N"c OrElse rightTag = "N"c, "N"c, "?"c)
                    End If
                    lastEnd = re
                    j = NextIndex(p_items, re + 1)
                End While
                If changed Then
                    p_items.RemoveRange(s, lastEnd - s + 1)
                    p_items.Insert(s, New SqlNode(SqlKind.Raw, leftText, leftTag))
                    i = s + 1
                Else
                    i = lastEnd + 1
                End If
            End While
        End Sub

        Private Shared Function OperandEnd(ByVal p_items As List(Of SqlNode), ByVal p_start As Integer) As Integer
            Dim e As Integer = p_start
            ' unary sign
            If p_items(e).Kind = SqlKind.Op AndAlso (p_items(e).Text = "-" OrElse p_items(e).Text = "+") Then
                Dim k As Integer = NextIndex(p_items, e + 1)
                If k < p_items.Count Then e = k
            End If
            Do
                Dim k As Integer = NextIndex(p_items, e + 1)
                If k < p_items.Count AndAlso p_items(k).Kind = SqlKind.Op AndAlso (p_items(k).Text = "*" OrElse p_items(k).Text = "/" OrElse p_items(k).Text = "%") Then
                    Dim m As Integer = NextIndex(p_items, k + 1)
                    If m < p_items.Count AndAlso Not IsChainBreak(p_items(m)) Then
                        e = m
                        Continue Do
                    End If
                End If
                Exit Do
            Loop
            Return e
        End Function

        ' A string in date arithmetic ('06:00:00', '1900-01-02') counts as days from 1900-01-01.
        Private Shared Function DaysOfLiteral(ByVal p_lit As String) As String
            Dim inner As String = p_lit.Substring(1, p_lit.Length - 2).Trim()
            Dim ts As TimeSpan
            If inner.Contains(":") AndAlso Not inner.Contains("-") AndAlso TimeSpan.TryParse(inner, CultureInfo.InvariantCulture, ts) Then
                Return ts.TotalDays.ToString(CultureInfo.InvariantCulture)
            End If
            Dim d As DateTime
            If DateTime.TryParse(inner, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Return (d - New DateTime(1900, 1, 1)).TotalDays.ToString(CultureInfo.InvariantCulture)
            End If
            Return p_lit
        End Function

        ''' <summary>CREATE TABLE: IDENTITY columns become INTEGER PRIMARY KEY AUTOINCREMENT; DEFAULT f() gets parentheses.</summary>
        Private Shared Function RewriteCreateTable(ByVal p_items As List(Of SqlNode)) As List(Of SqlNode)
            For Each n As SqlNode In p_items
                If n.Kind <> SqlKind.Group Then Continue For
                Dim cols As New List(Of List(Of SqlNode))
                Dim cur As New List(Of SqlNode)
                For Each m As SqlNode In n.Items
                    If m.Kind = SqlKind.Comma Then
                        cols.Add(cur)
                        cur = New List(Of SqlNode)
                    Else
                        cur.Add(m)
                    End If
                Next
                cols.Add(cur)
                Dim rebuilt As New List(Of SqlNode)
                Dim hasIdentity As Boolean = cols.Exists(Function(x) x.Exists(Function(y) y.IsWord("IDENTITY")))
                For c As Integer = 0 To cols.Count - 1
                    Dim col As List(Of SqlNode) = cols(c)
                    Dim first As Integer = NextIndex(col, 0)
                    ' the IDENTITY column is the key now: a table-level key goes
                    If hasIdentity AndAlso first < col.Count AndAlso (col(first).IsWord("CONSTRAINT") OrElse col(first).IsWord("PRIMARY")) Then Continue For
                    Dim idAt As Integer = col.FindIndex(Function(x) x.IsWord("IDENTITY"))
                    If idAt >= 0 Then
                        Dim nameAt As Integer = NextIndex(col, 0)
                        Dim def As New List(Of SqlNode)
                        def.Add(col(nameAt))
                        ' The IDENTITY seed and increment are dropped, so SQLite's AUTOINCREMENT
                        ' numbers from 1 in steps of 1. The column's other clauses are dropped
                        ' too, along with any table-level key, where SQL Server keeps both.
                        def.Add(New SqlNode(SqlKind.Raw, " INTEGER PRIMARY KEY AUTOINCREMENT"))
                        col = def
                    Else
                        For k As Integer = 0 To col.Count - 1
                            If col(k).IsWord("DEFAULT") Then
                                Dim v As Integer = NextIndex(col, k + 1)
                                If v < col.Count AndAlso col(v).Kind = SqlKind.Raw Then col(v) = New SqlNode(SqlKind.Raw, "(" & col(v).Text & ")")
                            End If
                        Next
                        ' a date column compares as a date, as on SQL Server (SqlDateCollation)
                        Dim typeAt As Integer = NextIndex(col, NextIndex(col, 0) + 1)
                        If typeAt < col.Count AndAlso (col(typeAt).IsWord("datetime") OrElse col(typeAt).IsWord("smalldatetime") OrElse col(typeAt).IsWord("date")) Then col.Add(New SqlNode(SqlKind.Raw, " COLLATE SQLDATE"))
                    End If
                    If rebuilt.Count > 0 Then rebuilt.Add(New SqlNode(SqlKind.Comma, ","))
                    rebuilt.AddRange(col)
                Next
                n.Items = rebuilt
                Exit For
            Next
            Return p_items
        End Function
#End Region

    End Class

End Namespace
