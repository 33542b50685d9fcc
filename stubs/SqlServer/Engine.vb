' Stand-in for SQL Server: a client session on one catalog, running T-SQL batches, RPC calls and
' stored procedures over SQLite, with SQL Server's column types, row counts and error numbers.
Imports System.Data
Imports Microsoft.Data.Sqlite

Public Class DbSession
    Implements IDisposable

    Private Shared ReadOnly _schemaCache As New Dictionary(Of String, SchemaInfo)(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly _cacheLock As New Object

    Public ReadOnly CatalogName As String
    Public ReadOnly Conn As SqliteConnection
    Private _inTx As Boolean
    Private ReadOnly _creating As Boolean
    Private _schema As SchemaInfo

    Public Sub New(catalog As String)
        CatalogName = Catalogs.Ensure(catalog)
        Conn = Catalogs.Open(CatalogName, FileOf(CatalogName))
    End Sub

    ''' <summary>A session on a catalog file being made from its script.</summary>
    Public Sub New(catalog As String, file As String)
        CatalogName = catalog : _creating = True
        Conn = Catalogs.Open(catalog, file)
    End Sub

    Public ReadOnly Property InTransaction As Boolean
        Get
            Return _inTx
        End Get
    End Property

    Public ReadOnly Property Schema As SchemaInfo
        Get
            If _schema Is Nothing Then
                SyncLock _cacheLock
                    If _creating OrElse Not _schemaCache.TryGetValue(CatalogName, _schema) Then
                        _schema = New SchemaInfo(Conn)
                        If Not _creating Then _schemaCache(CatalogName) = _schema
                    End If
                End SyncLock
            End If
            Return _schema
        End Get
    End Property

    Public Sub SchemaChanged()
        _schema = Nothing
        _origins.Clear()
        SyncLock _cacheLock
            _schemaCache.Clear()
        End SyncLock
    End Sub

    Public Function SchemaAlias(name As String) As String
        Return If(Catalogs.KnownNames().FirstOrDefault(Function(x) x.Equals(name, StringComparison.OrdinalIgnoreCase)), name)
    End Function

    Public Sub Exec(sql As String)
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub BeginTransaction()
        ' A second BEGIN TRANSACTION is ignored here, so transactions do not nest as they do in
        ' SQL Server, where each BEGIN raises @@TRANCOUNT and only the outermost COMMIT commits;
        ' in this stub the first COMMIT or ROLLBACK ends the whole transaction.
        If _inTx Then Return
        ' BEGIN IMMEDIATE would lock every attached catalog; take the write lock on this catalog only
        Exec("BEGIN")
        Try
            Exec("UPDATE main.__tsql_columns SET tbl = tbl WHERE 0")
        Catch ex As SqliteException
            Exec("ROLLBACK")
            Throw MapError(ex, "BEGIN TRANSACTION")
        End Try
        _inTx = True
    End Sub

    Public Sub Commit()
        If Not _inTx Then Throw New SqlServerError(3902, 16, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _inTx = False
        Exec("COMMIT")
    End Sub

    Public Sub Rollback()
        If Not _inTx Then Throw New SqlServerError(3903, 16, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _inTx = False
        Exec("ROLLBACK")
    End Sub

    ''' <summary>What a pooled connection's reset does: an open transaction is rolled back.</summary>
    Public Sub Reset()
        If _inTx Then Rollback()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If _inTx Then Exec("ROLLBACK")
        Catch ex As SqliteException
        End Try
        Conn.Dispose()
    End Sub

    Public Sub RunBatch(sql As String, vars As Dictionary(Of String, Object), emit As Action(Of Outcome))
        Dim r As New Runner(Me, If(vars, NewVars()), emit)
        Try
            r.RunText(sql)
        Catch ex As ReturnSignal
        End Try
    End Sub

    Public Shared Function NewVars() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    End Function

    Public Function RunRpc(name As String, names As List(Of String), vals As List(Of Object), emit As Action(Of Outcome)) As Integer
        Dim bare = name.Replace("[", "").Replace("]", "")
        If bare.Contains("."c) Then bare = bare.Substring(bare.LastIndexOf("."c) + 1)
        If bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim vars = NewVars()
            For k = 2 To names.Count - 1 : vars(names(k)) = vals(k) : Next
            RunBatch(CStr(vals(0)), vars, emit)
            Return 0
        End If
        Dim named = NewVars()
        Dim positional As New List(Of Object)
        For k = 0 To names.Count - 1
            If names(k) = "" Then positional.Add(vals(k)) Else named(names(k)) = vals(k)
        Next
        Return New Runner(Me, NewVars(), emit).CallProc(bare, named, positional)
    End Function

    ' ---- running one translated statement ----

    Private Shared Function IsQuery(kind As String) As Boolean
        Return kind = "SELECT" OrElse kind = "WITH" OrElse kind = "VALUES" OrElse kind = "("
    End Function

    Public Function Execute(tr As Translation, vars As Dictionary(Of String, Object)) As Outcome
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = tr.Sql
            For Each p In tr.ParamNames
                Dim v As Object = Nothing
                If vars Is Nothing OrElse Not vars.TryGetValue(p, v) Then Throw New SqlServerError(137, 15, $"Must declare the scalar variable ""{p}"".")
                If tr.BitParams.Contains(p) AndAlso TypeOf v Is String Then
                    Dim d As Double
                    If ToDouble(v, d) Then v = If(d <> 0, 1L, 0L)
                End If
                cmd.Parameters.AddWithValue(p, If(v, DBNull.Value))
            Next
            Try
                If Not IsQuery(tr.Kind) Then
                    Dim before = SQLitePCL.raw.sqlite3_total_changes(Conn.Handle)
                    Dim n = cmd.ExecuteNonQuery()
                    ' rows changed through a view are its INSTEAD OF trigger's, which SQLite leaves out of the count
                    If n = 0 Then n = SQLitePCL.raw.sqlite3_total_changes(Conn.Handle) - before
                    Dim cc As UShort = If(tr.Kind = "INSERT", &HC3US, If(tr.Kind = "DELETE", &HC4US, If(tr.Kind = "UPDATE", &HC5US, 0US)))
                    Return New Outcome With {.Count = Math.Max(n, 0), .CurCmd = cc}
                End If
                Dim o As New Outcome With {.CurCmd = &HC1US}
                Using r = cmd.ExecuteReader()
                    Dim names As New List(Of String)
                    For i = 0 To r.FieldCount - 1 : names.Add(r.GetName(i)) : Next
                    o.Columns = ResolveColumns(names, tr, True)
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        o.Rows.Add(row)
                    End While
                End Using
                For i = 0 To o.Columns.Count - 1
                    If o.Columns(i).SqlType Is Nothing Then
                        Dim inferred = InferFromValues(o.Rows, i)
                        inferred.Name = o.Columns(i).Name
                        o.Columns(i) = inferred
                    End If
                Next
                For Each row In o.Rows
                    For i = 0 To row.Length - 1 : row(i) = Coerce(row(i), o.Columns(i)) : Next
                Next
                o.Count = o.Rows.Count
                Return o
            Catch ex As SqliteException
                Throw MapError(ex, tr.Sql)
            Catch ex As InvalidOperationException When ex.Message.Contains("parameter")
                Throw New SqlServerError(137, 15, ex.Message)
            End Try
        End Using
    End Function

    Private ReadOnly _origins As New Dictionary(Of String, (Db As String, Table As String, Col As String)())

    ''' <summary>For each result column, the catalog, table and column it comes from (Nothing for expressions).</summary>
    Private Function Origins(sql As String) As (Db As String, Table As String, Col As String)()
        Dim o As (Db As String, Table As String, Col As String)() = Nothing
        If _origins.TryGetValue(sql, o) Then Return o
        Dim stmt As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(Conn.Handle, sql, stmt) <> 0 OrElse stmt Is Nothing Then Return Nothing
        Using stmt
            Dim n = SQLitePCL.raw.sqlite3_column_count(stmt)
            ReDim o(n - 1)
            For i = 0 To n - 1
                o(i) = (SQLitePCL.raw.sqlite3_column_database_name(stmt, i).utf8_to_string(),
                        SQLitePCL.raw.sqlite3_column_table_name(stmt, i).utf8_to_string(),
                        SQLitePCL.raw.sqlite3_column_origin_name(stmt, i).utf8_to_string())
            Next
        End Using
        If _origins.Count > 2000 Then _origins.Clear()
        _origins(sql) = o
        Return o
    End Function

    ''' <summary>The columns a query returns, typed where the schema or the expressions tell (SqlType Nothing otherwise).</summary>
    Public Function Describe(tr As Translation) As List(Of ColumnInfo)
        Dim stmt As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(Conn.Handle, tr.Sql, stmt) <> 0 OrElse stmt Is Nothing Then Return Nothing
        Dim names As New List(Of String)
        Using stmt
            For i = 0 To SQLitePCL.raw.sqlite3_column_count(stmt) - 1
                names.Add(SQLitePCL.raw.sqlite3_column_name(stmt, i).utf8_to_string())
            Next
        End Using
        Return ResolveColumns(names, tr, False)
    End Function

    Private Function ResolveColumns(names As List(Of String), tr As Translation, byName As Boolean) As List(Of ColumnInfo)
        Dim cols As New List(Of ColumnInfo)
        Dim orig = Origins(tr.Sql)
        If orig IsNot Nothing AndAlso orig.Length <> names.Count Then orig = Nothing
        Dim items = tr.Items
        If items IsNot Nothing AndAlso items.Count <> names.Count Then items = Nothing
        For i = 0 To names.Count - 1
            Dim c As ColumnInfo = Nothing
            Dim isExpr = True
            If orig IsNot Nothing AndAlso Not String.IsNullOrEmpty(orig(i).Col) Then
                isExpr = False
                c = ColumnInfo.FromDecl(Schema.DeclOf(orig(i).Db, orig(i).Table, orig(i).Col))
            End If
            If c Is Nothing AndAlso items IsNot Nothing Then c = ColumnInfo.FromDecl(items(i).Decl)
            If c Is Nothing AndAlso byName AndAlso items Is Nothing Then c = ColumnInfo.FromDecl(Schema.DeclByColumn(names(i)))
            If c Is Nothing Then c = New ColumnInfo With {.SqlType = Nothing}
            c.Name = If(isExpr AndAlso items IsNot Nothing AndAlso Not items(i).Named, "", names(i))
            cols.Add(c)
        Next
        Return cols
    End Function

    Public Shared Function MapError(ex As SqliteException, sql As String) As SqlServerError
        Dim msg = ex.Message
        Dim m = System.Text.RegularExpressions.Regex.Match(msg, "^SQLite Error \d+: '(.*)'\.?$", System.Text.RegularExpressions.RegexOptions.Singleline)
        If m.Success Then msg = m.Groups(1).Value
        Dim e As SqlServerError
        Dim objName = Function(prefix As String) msg.Substring(msg.IndexOf(prefix) + prefix.Length).Trim()
        Select Case ex.SqliteExtendedErrorCode
            Case 2067, 1555
                Dim what = objName("failed:")
                Dim tbl = what.Split("."c)(0)
                e = New SqlServerError(2627, 14, $"Violation of {If(ex.SqliteExtendedErrorCode = 1555, "PRIMARY KEY", "UNIQUE KEY")} constraint '{what}'. Cannot insert duplicate key in object 'dbo.{tbl}'.")
            Case 1299
                Dim what = objName("failed:").Split("."c)
                e = New SqlServerError(515, 16, $"Cannot insert the value NULL into column '{what.Last()}', table '{what(0)}'; column does not allow nulls. INSERT fails.")
            Case 787, 275
                e = New SqlServerError(547, 16, "The statement conflicted with a constraint: " & msg)
            Case Else
                If ex.SqliteErrorCode = 5 OrElse ex.SqliteErrorCode = 6 Then
                    e = New SqlServerError(1222, 16, "Lock request time out period exceeded.")
                ElseIf msg.StartsWith("no such table:") Then
                    e = New SqlServerError(208, 16, $"Invalid object name '{objName("no such table:")}'.")
                ElseIf msg.StartsWith("no such column:") Then
                    e = New SqlServerError(207, 16, $"Invalid column name '{objName("no such column:")}'.")
                ElseIf msg.Contains(" has no column named ") Then
                    e = New SqlServerError(207, 16, $"Invalid column name '{objName(" has no column named ")}'.")
                ElseIf msg.StartsWith("ambiguous column name:") Then
                    e = New SqlServerError(209, 16, $"Ambiguous column name '{objName("ambiguous column name:")}'.")
                ElseIf msg.StartsWith("no such function:") Then
                    e = New SqlServerError(195, 15, $"'{objName("no such function:")}' is not a recognized built-in function name.")
                ElseIf msg.Contains("syntax error") OrElse msg.StartsWith("incomplete input") Then
                    Dim near = System.Text.RegularExpressions.Regex.Match(msg, "near ""(.*)""")
                    e = New SqlServerError(102, 15, $"Incorrect syntax near '{If(near.Success, near.Groups(1).Value, "")}'.")
                ElseIf msg.Contains("already exists") Then
                    e = New SqlServerError(2714, 16, "There is already an object with that name in the database: " & msg)
                ElseIf msg.StartsWith("Conversion failed") Then
                    e = New SqlServerError(245, 16, msg)
                ElseIf msg.StartsWith("Error converting") Then
                    e = New SqlServerError(8114, 16, msg)
                ElseIf msg.Contains("is not a recognized") Then
                    e = New SqlServerError(155, 15, msg)
                Else
                    e = New SqlServerError(50000, 16, msg)
                End If
        End Select
        Console.Error.WriteLine($"error {e.Number}: {e.Message} | {sql}")
        e.Logged = True
        Return e
    End Function
End Class

Public Class ReturnSignal
    Inherits Exception
End Class

Friend Class Stmt
    Public Kind As String
    Public Toks As List(Of Token)
    Public Cond As List(Of Token)
    Public Body As Stmt
    Public ElseBody As Stmt
    Public Items As New List(Of Stmt)
End Class

''' <summary>Splits a batch's tokens into statements (they may follow each other without ';').</summary>
Friend Class BatchParser
    Private Shared ReadOnly Starts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "IF", "ELSE", "BEGIN", "END", "DECLARE", "SET", "EXEC", "EXECUTE", "RETURN",
        "CREATE", "DROP", "ALTER", "PRINT", "USE", "WHILE", "COMMIT", "ROLLBACK", "RAISERROR", "THROW", "GO", "TRUNCATE",
        "MERGE", "BREAK", "CONTINUE"}
    Private ReadOnly t As List(Of Token)
    Private i As Integer

    Public Sub New(tokens As List(Of Token))
        t = tokens
    End Sub

    Public Function ParseAll() As List(Of Stmt)
        Dim list As New List(Of Stmt)
        While i < t.Count
            Dim s = ParseStmt()
            If s IsNot Nothing Then list.Add(s)
        End While
        Return list
    End Function

    Private Function Range(a As Integer, b As Integer) As List(Of Token)
        Return t.GetRange(a, b - a)
    End Function

    Private Function ParseStmt() As Stmt
        While i < t.Count AndAlso t(i).IsOp(";") : i += 1 : End While
        If i >= t.Count Then Return Nothing
        Dim x = t(i)
        Dim s As New Stmt With {.Kind = x.Upper}
        Select Case x.Upper
            Case "IF", "WHILE"
                i += 1
                Dim c0 = i
                i = CondEnd(i)
                s.Cond = Range(c0, i)
                s.Body = ParseStmt()
                While i < t.Count AndAlso t(i).IsOp(";") : i += 1 : End While
                If x.Upper = "IF" AndAlso i < t.Count AndAlso t(i).IsWord("ELSE") Then
                    i += 1 : s.ElseBody = ParseStmt()
                End If
            Case "BEGIN"
                If i + 1 < t.Count AndAlso t(i + 1).IsWord("TRAN", "TRANSACTION") Then
                    i += 2 : s.Kind = "BEGINTRAN"
                    If i < t.Count AndAlso (t(i).Kind = TokKind.Var OrElse (t(i).IsName AndAlso Not Starts.Contains(t(i).Text))) Then i += 1
                ElseIf i + 1 < t.Count AndAlso t(i + 1).IsWord("TRY") Then
                    i += 2 : s.Kind = "TRY"
                    s.Body = Block("TRY")
                    If i + 1 < t.Count AndAlso t(i).IsWord("BEGIN") AndAlso t(i + 1).IsWord("CATCH") Then
                        i += 2 : s.ElseBody = Block("CATCH")
                    End If
                Else
                    i += 1 : s.Kind = "BLOCK"
                    s.Items = Block(Nothing).Items
                End If
            Case "END"
                i += 1 : Return Nothing
            Case "COMMIT", "ROLLBACK"
                i += 1
                If i < t.Count AndAlso t(i).IsWord("TRAN", "TRANSACTION", "WORK") Then i += 1
                If i < t.Count AndAlso (t(i).Kind = TokKind.Var OrElse (t(i).IsName AndAlso Not Starts.Contains(t(i).Text))) Then i += 1
            Case "CREATE", "ALTER"
                Dim j = i + 1
                If j + 1 < t.Count AndAlso t(j).IsWord("OR") Then j += 2
                If j < t.Count AndAlso t(j).IsWord("VIEW", "PROC", "PROCEDURE", "TRIGGER", "FUNCTION") Then
                    s.Kind = "CREATE_" & t(j).Upper.Replace("PROCEDURE", "PROC")
                    s.Toks = Range(i, t.Count)
                    i = t.Count
                Else
                    s.Kind = "DDL"
                    Dim e = StmtEnd(i)
                    s.Toks = Range(i, e) : i = e
                End If
            Case Else
                If Not Starts.Contains(x.Text) OrElse x.IsWord("SELECT", "INSERT", "UPDATE", "DELETE", "MERGE") Then s.Kind = "DML"
                Dim e = StmtEnd(i)
                s.Toks = Range(i, e) : i = e
        End Select
        Return s
    End Function

    Private Function Block(endWord As String) As Stmt
        Dim b As New Stmt With {.Kind = "BLOCK"}
        While i < t.Count
            While i < t.Count AndAlso t(i).IsOp(";") : i += 1 : End While
            If i >= t.Count Then Exit While
            If t(i).IsWord("END") Then
                i += 1
                If endWord IsNot Nothing AndAlso i < t.Count AndAlso t(i).IsWord(endWord) Then i += 1
                Exit While
            End If
            Dim s = ParseStmt()
            If s IsNot Nothing Then b.Items.Add(s)
        End While
        Return b
    End Function

    Private Function CondEnd(start As Integer) As Integer
        Dim depth = 0, caseDepth = 0
        For j = start To t.Count - 1
            Dim x = t(j)
            If x.IsOp("(") Then depth += 1
            If x.IsOp(")") Then depth -= 1
            If depth <> 0 OrElse x.Kind <> TokKind.Ident Then Continue For
            If x.IsWord("CASE") Then caseDepth += 1 : Continue For
            If caseDepth > 0 Then
                If x.IsWord("END") Then caseDepth -= 1
                Continue For
            End If
            If Starts.Contains(x.Text) Then Return j
        Next
        Return t.Count
    End Function

    Private Function StmtEnd(start As Integer) As Integer
        Dim first = t(start).Upper
        Dim depth = 0, caseDepth = 0
        Dim seenValues = False, seenSelect = first = "SELECT", seenSet = False
        For j = start + 1 To t.Count - 1
            Dim x = t(j)
            If x.IsOp("(") Then depth += 1 : Continue For
            If x.IsOp(")") Then depth -= 1 : Continue For
            If depth > 0 Then Continue For
            If x.IsOp(";") Then Return j
            If x.Kind <> TokKind.Ident Then Continue For
            If x.IsWord("CASE") Then caseDepth += 1 : Continue For
            If caseDepth > 0 Then
                If x.IsWord("END") Then caseDepth -= 1
                Continue For
            End If
            If x.IsWord("VALUES") Then seenValues = True
            If x.IsWord("SELECT") Then
                If t(j - 1).IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") Then Continue For
                If (first = "INSERT" OrElse first = "WITH") AndAlso Not seenValues AndAlso Not seenSelect Then seenSelect = True : Continue For
                Return j
            End If
            If x.IsWord("SET") AndAlso first = "UPDATE" AndAlso Not seenSet Then seenSet = True : Continue For
            If (first = "CREATE" OrElse first = "ALTER") AndAlso (x.IsWord("SET", "DROP") OrElse t(j - 1).IsWord("ON")) Then Continue For
            If Starts.Contains(x.Text) Then Return j
        Next
        Return t.Count
    End Function
End Class

''' <summary>Runs the statements of a batch or procedure body with its variables.</summary>
Public Class Runner
    Private ReadOnly S As DbSession
    Private ReadOnly Vars As Dictionary(Of String, Object)
    Private ReadOnly Emit As Action(Of Outcome)
    Public ReturnValue As Integer

    Public Sub New(session As DbSession, vars As Dictionary(Of String, Object), emit As Action(Of Outcome))
        S = session : Me.Vars = vars : Me.Emit = emit
    End Sub

    Public Sub RunText(sql As String)
        Dim stmts = New BatchParser(Lex(sql)).ParseAll()
        Dim d As New Ddl(S, Me, sql)
        For Each st In stmts : Run(st, d) : Next
    End Sub

    Private Sub Run(st As Stmt, d As Ddl)
        If st Is Nothing Then Return
        Select Case st.Kind
            Case "BLOCK" : For Each x In st.Items : Run(x, d) : Next
            Case "IF"
                If Cond(st.Cond) Then Run(st.Body, d) Else Run(st.ElseBody, d)
            Case "WHILE"
                Dim n = 0
                While Cond(st.Cond)
                    n += 1
                    ' SQL Server sets no iteration limit on WHILE; this stub raises error 50000
                    ' after a million passes.
                    If n > 1000000 Then Throw New SqlServerError(50000, 16, "WHILE loop did not end.")
                    Run(st.Body, d)
                End While
            Case "TRY"
                Try
                    Run(st.Body, d)
                Catch ex As SqlServerError
                    Run(st.ElseBody, d)
                End Try
            Case "BEGINTRAN" : S.BeginTransaction()
            ' A COMMIT or ROLLBACK with no open transaction is silently skipped inside a batch,
            ' whereas SQL Server raises error 3902 or 3903, the errors Commit and Rollback
            ' themselves throw when called directly.
            Case "COMMIT" : If S.InTransaction Then S.Commit()
            Case "ROLLBACK" : If S.InTransaction Then S.Rollback()
            Case "DECLARE" : DeclareVars(st.Toks)
            Case "SET" : SetVar(st.Toks)
            Case "EXEC", "EXECUTE" : ExecProc(st.Toks)
            Case "RETURN"
                If st.Toks.Count > 1 Then ReturnValue = CInt(Values.Coerce(Scalar(st.Toks.GetRange(1, st.Toks.Count - 1)), New ColumnInfo With {.SqlType = "int"}))
                Throw New ReturnSignal
            ' These statements do nothing in this stub. In SQL Server, BREAK leaves the enclosing
            ' WHILE, CONTINUE restarts it, USE switches the database and PRINT sends a message to
            ' the client; here a loop body always runs to its end.
            Case "PRINT", "USE", "BREAK", "CONTINUE", "GO"
            Case "RAISERROR", "THROW"
                Dim t = st.Toks
                Dim args As List(Of List(Of Token))
                If t.Count > 1 AndAlso t(1).IsOp("(") Then args = Translator.SplitCommas(t, 2, Translator.MatchClose(t, 1)) Else args = Translator.SplitCommas(t, 1, t.Count)
                ' A bare THROW inside a CATCH block has no arguments, so it falls through without
                ' re-raising the caught error, unlike SQL Server. A THROW with arguments ignores
                ' its third, state argument.
                If st.Kind = "THROW" AndAlso args.Count >= 2 Then
                    Throw New SqlServerError(CInt(Scalar(args(0))), 16, CStr(Scalar(args(1))))
                ElseIf args.Count >= 2 Then
                    Dim sev = CInt(Scalar(args(1)))
                    ' RAISERROR below severity 11 is dropped, while SQL Server returns it to the
                    ' client as an informational message. Arguments after the severity, such as
                    ' state and substitution values, are ignored, so placeholders like %s and %d
                    ' stay unfilled.
                    If sev >= 11 Then Throw New SqlServerError(50000, CByte(Math.Min(sev, 25)), ValueText(Scalar(args(0))))
                End If
            Case "TRUNCATE"
                Dim t = st.Toks
                Dim tl As New List(Of Token) From {New Token(TokKind.Ident, "DELETE"), New Token(TokKind.Ident, "FROM")}
                ' TRUNCATE TABLE is run as a plain DELETE. SQL Server's TRUNCATE also resets the
                ' table's identity seed.
                tl.AddRange(t.GetRange(2, t.Count - 2))
                Dml(tl)
            Case "DROP", "DDL", "CREATE_VIEW", "CREATE_PROC", "CREATE_TRIGGER", "CREATE_FUNCTION"
                d.Run(st)
            Case Else
                Dml(st.Toks)
        End Select
    End Sub

    Public Function Translate(toks As List(Of Token)) As Translation
        Return New Translator(S, Vars).Translate(toks)
    End Function

    Private Sub Dml(toks As List(Of Token))
        ' SELECT @v = expr, ... assigns the last row's values to variables
        If toks.Count > 3 AndAlso toks(0).IsWord("SELECT") Then
            Dim k = 1
            If toks(k).IsWord("TOP") Then k += If(toks(k + 1).IsOp("("), Translator.MatchClose(toks, k + 1) - k + 1, 2)
            If k + 1 < toks.Count AndAlso toks(k).Kind = TokKind.Var AndAlso toks(k + 1).IsOp("=") Then
                AssignSelect(toks, k) : Return
            End If
        End If
        Emit(S.Execute(Translate(toks), Vars))
    End Sub

    Private Sub AssignSelect(toks As List(Of Token), k As Integer)
        Dim e = k, depth = 0
        While e < toks.Count
            If toks(e).IsOp("(") Then depth += 1
            If toks(e).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso toks(e).IsWord("FROM", "WHERE", "GROUP", "ORDER", "UNION") Then Exit While
            e += 1
        End While
        Dim names As New List(Of String)
        Dim rebuilt As New List(Of Token)(toks.GetRange(0, k))
        Dim first = True
        For Each it In Translator.SplitCommas(toks, k, e)
            names.Add(it(0).Text)
            If Not first Then rebuilt.Add(New Token(TokKind.Op, ","))
            rebuilt.AddRange(it.GetRange(2, it.Count - 2))
            first = False
        Next
        rebuilt.AddRange(toks.GetRange(e, toks.Count - e))
        Dim o = S.Execute(Translate(rebuilt), Vars)
        If o.Rows.Count = 0 Then Return
        Dim last = o.Rows(o.Rows.Count - 1)
        For j = 0 To names.Count - 1 : Vars(names(j)) = ToStored(last(j)) : Next
    End Sub

    ''' <summary>Turns a returned value back into what SQLite stores.</summary>
    Private Shared Function ToStored(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Date Then Return DateText(CDate(v))
        If TypeOf v Is Decimal Then Return CDbl(v)
        Return v
    End Function

    Public Function Scalar(expr As List(Of Token)) As Object
        Dim toks As New List(Of Token) From {New Token(TokKind.Ident, "SELECT")}
        toks.AddRange(expr)
        Dim o = S.Execute(Translate(toks), Vars)
        If o.Rows.Count = 0 Then Return Nothing
        Return ToStored(o.Rows(0)(0))
    End Function

    Private Function Cond(c As List(Of Token)) As Boolean
        Dim e As New List(Of Token) From {New Token(TokKind.Ident, "CASE"), New Token(TokKind.Ident, "WHEN")}
        e.AddRange(c)
        e.AddRange({New Token(TokKind.Ident, "THEN"), New Token(TokKind.Num, "1"), New Token(TokKind.Ident, "ELSE"), New Token(TokKind.Num, "0"), New Token(TokKind.Ident, "END")})
        Dim v = Scalar(e)
        Return v IsNot Nothing AndAlso CLng(v) = 1
    End Function

    Private Sub DeclareVars(t As List(Of Token))
        For Each part In Translator.SplitCommas(t, 1, t.Count)
            If part.Count = 0 OrElse part(0).Kind <> TokKind.Var Then Continue For
            Dim eq = part.FindIndex(Function(x) x.IsOp("="))
            Dim typeToks = part.GetRange(1, If(eq < 0, part.Count, eq) - 1)
            If typeToks.Count > 0 AndAlso typeToks(0).IsWord("AS") Then typeToks.RemoveAt(0)
            Dim v As Object = Nothing
            If eq >= 0 Then v = SqlFunctions.CastTo(Scalar(part.GetRange(eq + 1, part.Count - eq - 1)), Translator.TypeText(typeToks))
            Vars(part(0).Text) = v
        Next
    End Sub

    Private Sub SetVar(t As List(Of Token))
        If t.Count < 3 OrElse t(1).Kind <> TokKind.Var Then Return ' SET NOCOUNT ON and other options
        Dim name = t(1).Text
        Dim expr = t.GetRange(3, t.Count - 3)
        If t(2).Text.Length = 2 AndAlso t(2).Text.EndsWith("=") Then
            Dim e As New List(Of Token) From {New Token(TokKind.Var, name), New Token(TokKind.Op, t(2).Text.Substring(0, 1)), New Token(TokKind.Op, "(")}
            e.AddRange(expr) : e.Add(New Token(TokKind.Op, ")"))
            expr = e
        End If
        Vars(name) = Scalar(expr)
    End Sub

    Private Function ArgValue(e As List(Of Token)) As Object
        If e.Count = 1 AndAlso e(0).Kind = TokKind.Var AndAlso Not e(0).Text.StartsWith("@@") Then
            Dim v As Object = Nothing
            If Not Vars.TryGetValue(e(0).Text, v) Then Throw New SqlServerError(137, 15, $"Must declare the scalar variable ""{e(0).Text}"".")
            Return v
        End If
        If e.Count = 1 AndAlso e(0).IsName AndAlso Not e(0).IsWord("NULL", "DEFAULT") Then Return e(0).Text
        Return Scalar(e)
    End Function

    Private Sub ExecProc(t As List(Of Token))
        Dim k = 1
        Dim retVar As String = Nothing
        If k + 1 < t.Count AndAlso t(k).Kind = TokKind.Var AndAlso t(k + 1).IsOp("=") Then retVar = t(k).Text : k += 2
        If k >= t.Count Then Return
        Dim name = t(k).Text
        While k + 2 < t.Count AndAlso t(k + 1).IsOp(".")
            k += 2 : name = t(k).Text
        End While
        k += 1
        Dim named = DbSession.NewVars()
        Dim positional As New List(Of Object)
        For Each a In Translator.SplitCommas(t, k, t.Count)
            If a.Count = 0 Then Continue For
            ' The OUTPUT marker is dropped and only the argument's current value is passed in. The
            ' procedure's final parameter values are never written back to the caller's variables,
            ' which SQL Server does for OUTPUT arguments.
            If a.Count > 1 AndAlso a(a.Count - 1).IsWord("OUTPUT", "OUT") Then a = a.GetRange(0, a.Count - 1)
            If a.Count > 2 AndAlso a(0).Kind = TokKind.Var AndAlso a(1).IsOp("=") Then
                named(a(0).Text) = ArgValue(a.GetRange(2, a.Count - 2))
            Else
                positional.Add(ArgValue(a))
            End If
        Next
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            If positional.Count = 0 Then Return
            Dim inner As New Runner(S, named, Emit)
            Try
                inner.RunText(CStr(positional(0)))
            Catch ex As ReturnSignal
            End Try
            Return
        End If
        Dim ret = CallProc(name, named, positional)
        If retVar IsNot Nothing Then Vars(retVar) = CLng(ret)
    End Sub

    ''' <summary>Runs a stored procedure kept in the catalog; returns its return status.</summary>
    Public Function CallProc(name As String, named As Dictionary(Of String, Object), positional As List(Of Object)) As Integer
        Dim paramText As String = Nothing, body As String = Nothing
        Try
            Using cmd = S.Conn.CreateCommand()
                cmd.CommandText = "SELECT params, body FROM __tsql_procs WHERE name = @n"
                cmd.Parameters.AddWithValue("@n", name)
                Using r = cmd.ExecuteReader()
                    If r.Read() Then paramText = r.GetString(0) : body = r.GetString(1)
                End Using
            End Using
        Catch ex As SqliteException
        End Try
        If body Is Nothing Then
            ' A procedure name starting with sp_ that is not stored in the catalog returns status
            ' 0 without doing anything. SQL Server would run the system procedure, or raise error
            ' 2812 if none exists.
            If name.StartsWith("sp_", StringComparison.OrdinalIgnoreCase) Then Return 0
            Throw New SqlServerError(2812, 16, $"Could not find stored procedure '{name}'.")
        End If
        Dim pv = DbSession.NewVars()
        Dim pt = Lex(paramText)
        If pt.Count > 0 AndAlso pt(0).IsOp("(") Then pt = pt.GetRange(1, Translator.MatchClose(pt, 0) - 1)
        Dim idx = 0
        For Each p In Translator.SplitCommas(pt, 0, pt.Count)
            If p.Count = 0 OrElse p(0).Kind <> TokKind.Var Then Continue For
            Dim pname = p(0).Text
            Dim eq = p.FindIndex(Function(x) x.IsOp("="))
            Dim typeEnd = If(eq < 0, p.Count, eq)
            While typeEnd > 1 AndAlso p(typeEnd - 1).IsWord("OUTPUT", "OUT", "READONLY") : typeEnd -= 1 : End While
            Dim typ = Translator.TypeText(p.GetRange(1, typeEnd - 1).Where(Function(x) Not x.IsWord("AS")))
            Dim v As Object = Nothing
            If named.TryGetValue(pname, v) Then
            ElseIf idx < positional.Count Then
                v = positional(idx)
            ElseIf eq >= 0 Then
                Dim dt = p.GetRange(eq + 1, p.Count - eq - 1).Where(Function(x) Not x.IsWord("OUTPUT", "OUT", "READONLY")).ToList()
                v = Scalar(dt)
            Else
                Throw New SqlServerError(201, 16, $"Procedure or function '{name}' expects parameter '{pname}', which was not supplied.")
            End If
            pv(pname) = SqlFunctions.CastTo(v, typ)
            idx += 1
        Next
        Dim procRunner As New Runner(S, pv, Emit)
        Try
            procRunner.RunText(body)
        Catch ex As ReturnSignal
        End Try
        Return procRunner.ReturnValue
    End Function
End Class
