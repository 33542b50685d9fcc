' Stand-in for SQL Server: the DDL of the schema scripts (CREATE TABLE with IDENTITY, keys,
' UNIQUE, DEFAULT and SQL Server types; CREATE VIEW; CREATE PROCEDURE kept as T-SQL; CREATE
' INDEX; ALTER TABLE ADD; DROP) made into SQLite objects, keeping the declared types; a view that reads one table
' takes UPDATEs, as in SQL Server.
Imports Microsoft.Data.Sqlite

Friend Class Ddl
    Private ReadOnly S As DbSession
    Private ReadOnly R As Runner
    Private ReadOnly Src As String

    Public Sub New(session As DbSession, runner As Runner, source As String)
        S = session : R = runner : Src = source
    End Sub

    Private Sub Exec(sql As String)
        Try
            S.Exec(sql)
        Catch ex As SqliteException
            Throw DbSession.MapError(ex, sql)
        End Try
    End Sub

    Private Shared Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    ''' <summary>Reads a possibly dotted name at k; returns its last part and moves k past it.</summary>
    Private Shared Function ReadName(t As List(Of Token), ByRef k As Integer) As String
        Dim name = t(k).Text
        k += 1
        While k + 1 < t.Count AndAlso t(k).IsOp(".") AndAlso t(k + 1).IsName
            name = t(k + 1).Text : k += 2
        End While
        Return name
    End Function

    Private Function Expr(toks As List(Of Token)) As String
        Dim t As New List(Of Token) From {New Token(TokKind.Ident, "SELECT")}
        t.AddRange(toks)
        Return R.Translate(t).Sql.Substring(7)
    End Function

    Public Sub Run(st As Stmt)
        Dim t = st.Toks
        Select Case st.Kind
            Case "CREATE_VIEW" : CreateView(t)
            Case "CREATE_PROC" : CreateProc(t)
            ' Triggers and functions are reported and not created at all, whereas SQL Server would
            ' create them and run them.
            Case "CREATE_TRIGGER", "CREATE_FUNCTION"
                Console.Error.WriteLine("skipped (not supported): " & Translator.Emit(t.Take(4).ToList()))
            Case "DROP" : Drop(t)
            Case "DDL"
                Dim k = 1
                Dim isCreate = t(0).IsWord("CREATE")
                If isCreate AndAlso t(k).IsWord("TABLE") Then
                    CreateTable(t, k + 1)
                ElseIf Not isCreate AndAlso t(k).IsWord("TABLE") Then
                    AlterTable(t, k + 1)
                ElseIf isCreate AndAlso t.Exists(Function(x) x.IsWord("INDEX")) Then
                    CreateIndex(t)
                Else
                    Console.Error.WriteLine("skipped (not supported): " & Translator.Emit(t.Take(4).ToList()))
                End If
        End Select
        S.SchemaChanged()
    End Sub

    ' ---- tables ----

    Private Class ColDef
        Public Name As String
        Public Decl As String
        Public Identity As Boolean
        Public NotNull As Boolean
        Public Pk As Boolean
        Public Unique As Boolean
        Public DefaultSql As String
        Public CaseSensitive As Boolean
        Public Computed As String
    End Class

    Private Shared Function ColumnList(t As List(Of Token), open As Integer) As List(Of String)
        Dim close = Translator.MatchClose(t, open)
        Dim names As New List(Of String)
        For Each part In Translator.SplitCommas(t, open + 1, close)
            If part.Count > 0 Then names.Add(part(0).Text)
        Next
        Return names
    End Function

    Private Function ParseColumn(it As List(Of Token)) As ColDef
        Dim c As New ColDef With {.Name = it(0).Text}
        Dim k = 1
        If k < it.Count AndAlso it(k).IsWord("AS") Then
            Dim e = it.GetRange(k + 1, it.Count - k - 1).TakeWhile(Function(x) Not x.IsWord("PERSISTED")).ToList()
            c.Computed = Expr(e)
            Return c
        End If
        Dim typeStart = k
        k += 1
        While k + 1 < it.Count AndAlso it(k).IsOp(".") : k += 2 : End While
        If k < it.Count AndAlso it(k).IsOp("(") Then k = Translator.MatchClose(it, k) + 1
        c.Decl = Translator.TypeText(it.GetRange(typeStart, k - typeStart))
        While k < it.Count
            Dim x = it(k)
            If x.IsWord("IDENTITY") Then
                c.Identity = True : k += 1
                ' IDENTITY(seed, increment) is skipped over. The column becomes a SQLite
                ' AUTOINCREMENT key that starts at 1 and steps by 1, whatever seed and increment
                ' SQL Server was given.
                If k < it.Count AndAlso it(k).IsOp("(") Then k = Translator.MatchClose(it, k) + 1
            ElseIf x.IsWord("NOT") AndAlso k + 1 < it.Count AndAlso it(k + 1).IsWord("NULL") Then
                c.NotNull = True : k += 2
            ElseIf x.IsWord("NOT") AndAlso k + 2 < it.Count AndAlso it(k + 1).IsWord("FOR") Then
                k += 3
            ElseIf x.IsWord("PRIMARY") Then
                c.Pk = True : k += 2
            ElseIf x.IsWord("UNIQUE") Then
                c.Unique = True : k += 1
            ElseIf x.IsWord("DEFAULT") Then
                k += 1
                Dim e = k
                If it(k).IsOp("(") Then
                    e = Translator.MatchClose(it, k) + 1
                ElseIf it(k).Kind = TokKind.Ident AndAlso k + 1 < it.Count AndAlso it(k + 1).IsOp("(") Then
                    e = Translator.MatchClose(it, k + 1) + 1
                ElseIf it(k).IsOp("-") OrElse it(k).IsOp("+") Then
                    e = k + 2
                Else
                    e = k + 1
                End If
                c.DefaultSql = Expr(it.GetRange(k, e - k))
                k = e
            ElseIf x.IsWord("CONSTRAINT", "COLLATE") Then
                If x.IsWord("COLLATE") AndAlso k + 1 < it.Count AndAlso (it(k + 1).Text.ToUpperInvariant().Contains("_CS") OrElse it(k + 1).Text.ToUpperInvariant().Contains("_BIN")) Then c.CaseSensitive = True
                k += 2
            ElseIf x.IsWord("REFERENCES") Then
                k += 1
                ReadName(it, k)
                If k < it.Count AndAlso it(k).IsOp("(") Then k = Translator.MatchClose(it, k) + 1
                While k + 1 < it.Count AndAlso it(k).IsWord("ON")
                    k += 2
                    If k < it.Count AndAlso it(k).IsWord("NO", "SET") Then k += 1
                    k += 1
                End While
            ElseIf x.IsWord("CHECK") Then
                k += 1
                If k < it.Count AndAlso it(k).IsOp("(") Then k = Translator.MatchClose(it, k) + 1
            Else
                k += 1 ' NULL, CLUSTERED, ROWGUIDCOL, SPARSE, ASC, ...
            End If
        End While
        Return c
    End Function

    Private Shared Function BaseSqlType(decl As String) As String
        Dim p = decl.IndexOf("("c)
        Dim b = If(p < 0, decl, decl.Substring(0, p))
        If b = "ROWVERSION" OrElse b = "TIMESTAMP" Then Return "BLOB"
        Return b
    End Function

    Private Function ColumnSql(c As ColDef, pkHere As Boolean) As String
        If c.Computed IsNot Nothing Then Return $"{Q(c.Name)} GENERATED ALWAYS AS ({c.Computed}) VIRTUAL"
        Dim sb As New Text.StringBuilder(Q(c.Name))
        ' The IDENTITY column becomes an INTEGER key whatever its declared type, such as bigint or
        ' decimal. A separate primary key on other columns then becomes only a UNIQUE constraint.
        If c.Identity Then Return sb.Append(" INTEGER PRIMARY KEY AUTOINCREMENT").ToString()
        sb.Append(" "c).Append(BaseSqlType(c.Decl))
        If c.NotNull Then sb.Append(" NOT NULL")
        If c.DefaultSql IsNot Nothing Then sb.Append(" DEFAULT (").Append(c.DefaultSql).Append(")"c)
        If ColumnInfo.Family(c.Decl) = "text" AndAlso Not c.CaseSensitive Then sb.Append(" COLLATE CI_AS")
        If pkHere Then sb.Append(" PRIMARY KEY") Else If c.Unique OrElse c.Pk Then sb.Append(" UNIQUE")
        Return sb.ToString()
    End Function

    Private Sub SaveDecls(table As String, cols As IEnumerable(Of ColDef))
        Using cmd = S.Conn.CreateCommand()
            cmd.CommandText = "DELETE FROM __tsql_columns WHERE tbl = @t"
            cmd.Parameters.AddWithValue("@t", table)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO __tsql_columns (tbl, col, decl) VALUES (@t, @c, @d)"
            Dim pc = cmd.Parameters.Add("@c", SqliteType.Text), pd = cmd.Parameters.Add("@d", SqliteType.Text)
            For Each c In cols
                If c.Decl Is Nothing Then Continue For
                pc.Value = c.Name : pd.Value = c.Decl
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    Private Sub RowVersionTriggers(table As String, cols As IEnumerable(Of ColDef))
        For Each c In cols
            If c.Decl Is Nothing OrElse BaseSqlType(c.Decl) <> "BLOB" OrElse c.Decl.StartsWith("VARBINARY") OrElse c.Decl.StartsWith("BINARY") Then Continue For
            If Not (c.Decl = "ROWVERSION" OrElse c.Decl = "TIMESTAMP") Then Continue For
            For Each ev In {"INSERT", "UPDATE"}
                ' A rowversion column gets 8 random bytes after each insert and update. In SQL
                ' Server the value grows across the whole database, so here comparing two values
                ' says nothing about which row changed last.
                Exec($"CREATE TRIGGER {Q("rv_" & table & "_" & c.Name & "_" & ev)} AFTER {ev} ON {Q(table)} BEGIN UPDATE {Q(table)} SET {Q(c.Name)} = randomblob(8) WHERE rowid = NEW.rowid; END")
            Next
        Next
    End Sub

    Private Sub CreateTable(t As List(Of Token), k As Integer)
        Dim table = ReadName(t, k)
        Dim temp = table.StartsWith("#")
        Dim open = k
        Dim close = Translator.MatchClose(t, open)
        Dim cols As New List(Of ColDef)
        Dim pkCols As New List(Of String)
        Dim uniques As New List(Of List(Of String))
        For Each it In Translator.SplitCommas(t, open + 1, close)
            If it.Count = 0 Then Continue For
            Dim j = 0
            If it(0).IsWord("CONSTRAINT") Then j = 2
            If it(j).IsWord("PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
                Dim g = it.FindIndex(j, Function(x) x.IsOp("("))
                If it(j).IsWord("PRIMARY") AndAlso g > 0 Then pkCols = ColumnList(it, g)
                If it(j).IsWord("UNIQUE") AndAlso g > 0 Then uniques.Add(ColumnList(it, g))
                Continue For
            End If
            cols.Add(ParseColumn(it))
        Next
        Dim identity = cols.FirstOrDefault(Function(c) c.Identity)
        For Each c In cols
            If c.Pk AndAlso pkCols.Count = 0 Then pkCols.Add(c.Name)
        Next
        Dim parts As New List(Of String)
        For Each c In cols
            Dim pkHere = identity Is Nothing AndAlso pkCols.Count = 1 AndAlso pkCols(0).Equals(c.Name, StringComparison.OrdinalIgnoreCase)
            If c.Pk AndAlso Not pkHere AndAlso c IsNot identity Then c.Unique = True
            c.Pk = False
            parts.Add(ColumnSql(c, pkHere))
        Next
        Dim pkIsIdentity = identity IsNot Nothing AndAlso pkCols.Count = 1 AndAlso pkCols(0).Equals(identity.Name, StringComparison.OrdinalIgnoreCase)
        If pkCols.Count > 1 OrElse (pkCols.Count = 1 AndAlso identity IsNot Nothing AndAlso Not pkIsIdentity) Then
            parts.Add(If(identity Is Nothing, "PRIMARY KEY (", "UNIQUE (") & String.Join(", ", pkCols.Select(AddressOf Q)) & ")")
        End If
        For Each u In uniques
            parts.Add("UNIQUE (" & String.Join(", ", u.Select(AddressOf Q)) & ")")
        Next
        Exec($"CREATE {If(temp, "TEMP ", "")}TABLE {Q(table)} ({String.Join(", ", parts)})")
        If Not temp Then
            SaveDecls(table, cols)
            RowVersionTriggers(table, cols)
        End If
    End Sub

    Private Sub AlterTable(t As List(Of Token), k As Integer)
        Dim table = ReadName(t, k)
        If k < t.Count AndAlso t(k).IsWord("WITH") Then k += 2 ' WITH CHECK / NOCHECK
        If k >= t.Count Then Return
        If t(k).IsWord("ADD") Then
            k += 1
            For Each it In Translator.SplitCommas(t, k, t.Count)
                If it.Count = 0 Then Continue For
                Dim j = 0
                Dim cname As String = Nothing
                If it(0).IsWord("CONSTRAINT") Then cname = it(1).Text : j = 2
                If it(j).IsWord("PRIMARY", "UNIQUE") Then
                    Dim g = it.FindIndex(j, Function(x) x.IsOp("("))
                    Dim cols = ColumnList(it, g)
                    Exec($"CREATE UNIQUE INDEX {Q(table & "__" & If(cname, String.Join("_", cols)))} ON {Q(table)} ({String.Join(", ", cols.Select(AddressOf Q))})")
                ElseIf it(j).IsWord("FOREIGN", "CHECK", "DEFAULT") Then
                    ' Foreign keys, CHECK constraints and defaults added by ALTER TABLE are
                    ' reported and ignored, whereas SQL Server would add and enforce them.
                    Console.Error.WriteLine($"skipped (not supported): ALTER TABLE {table} ADD {it(j).Text}")
                Else
                    Dim c = ParseColumn(it.GetRange(j, it.Count - j))
                    Dim unique = c.Unique OrElse c.Pk
                    c.Unique = False : c.Pk = False
                    ' A default containing 'now' is dropped on an added column. Rows inserted
                    ' later get no default value, where SQL Server would keep the DEFAULT
                    ' constraint.
                    If c.DefaultSql IsNot Nothing AndAlso c.DefaultSql.Contains("'now'") Then c.DefaultSql = Nothing
                    Exec($"ALTER TABLE {Q(table)} ADD COLUMN {ColumnSql(c, False)}")
                    If unique Then Exec($"CREATE UNIQUE INDEX {Q(table & "__" & c.Name)} ON {Q(table)} ({Q(c.Name)})")
                    Using cmd = S.Conn.CreateCommand()
                        cmd.CommandText = "INSERT INTO __tsql_columns (tbl, col, decl) VALUES (@t, @c, @d)"
                        cmd.Parameters.AddWithValue("@t", table) : cmd.Parameters.AddWithValue("@c", c.Name) : cmd.Parameters.AddWithValue("@d", c.Decl)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            Next
        ElseIf t(k).IsWord("DROP") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsWord("COLUMN") Then
            Exec($"ALTER TABLE {Q(table)} DROP COLUMN {Q(t(k + 2).Text)}")
        Else
            Console.Error.WriteLine($"skipped (not supported): ALTER TABLE {table} {t(k).Text}")
        End If
    End Sub

    Private Sub CreateIndex(t As List(Of Token))
        Dim unique = t.Take(4).Any(Function(x) x.IsWord("UNIQUE"))
        Dim ix = t.FindIndex(Function(x) x.IsWord("INDEX"))
        Dim name = t(ix + 1).Text
        Dim k = ix + 3
        Dim table = ReadName(t, k)
        Dim close = Translator.MatchClose(t, k)
        Dim cols = Translator.Emit(t.GetRange(k + 1, close - k - 1))
        ' IF NOT EXISTS makes a second CREATE INDEX of the same name on the same table do nothing,
        ' where SQL Server raises an error.
        Exec($"CREATE {If(unique, "UNIQUE ", "")}INDEX IF NOT EXISTS {Q(table & "__" & name)} ON {Q(table)} ({cols})")
    End Sub

    Private Sub Drop(t As List(Of Token))
        Dim kind = t(1).Upper
        Dim k = 2
        Dim ifExists = False
        If k + 1 < t.Count AndAlso t(k).IsWord("IF") AndAlso t(k + 1).IsWord("EXISTS") Then ifExists = True : k += 2
        For Each part In Translator.SplitCommas(t, k, t.Count)
            If part.Count = 0 Then Continue For
            Dim j = 0
            Dim name = ReadName(part, j)
            Select Case kind
                Case "TABLE"
                    If Not ifExists AndAlso Not Exists("table", name) Then Throw New SqlServerError(3701, 11, $"Cannot drop the table '{name}', because it does not exist or you do not have permission.")
                    Exec($"DROP TABLE IF EXISTS {Q(name)}")
                    Exec($"DELETE FROM __tsql_columns WHERE tbl = '{name.Replace("'", "''")}'")
                Case "VIEW"
                    ' A view or procedure that is not there is dropped without error. SQL Server
                    ' raises error 3701 for it unless IF EXISTS is given.
                    Exec($"DROP VIEW IF EXISTS {Q(name)}")
                    Exec($"DROP VIEW IF EXISTS temp.{Q(name)}")
                    Exec($"DELETE FROM __tsql_views WHERE name = '{name.Replace("'", "''")}'")
                Case "PROC", "PROCEDURE"
                    Exec($"DELETE FROM __tsql_procs WHERE name = '{name.Replace("'", "''")}'")
                Case "INDEX"
                    Dim table As String = Nothing
                    If j + 1 < part.Count AndAlso part(j).IsWord("ON") Then
                        j += 1 : table = ReadName(part, j)
                    ElseIf part.Count >= 3 Then
                        table = part(part.Count - 3).Text
                    End If
                    Exec($"DROP INDEX IF EXISTS {Q(If(table Is Nothing, name, table & "__" & name))}")
                Case Else
                    Console.Error.WriteLine("skipped (not supported): DROP " & kind)
            End Select
        Next
    End Sub

    Private Function Exists(type As String, name As String) As Boolean
        Using cmd = S.Conn.CreateCommand()
            cmd.CommandText = "SELECT count(*) FROM sqlite_master WHERE type = @t AND name = @n COLLATE NOCASE"
            cmd.Parameters.AddWithValue("@t", type) : cmd.Parameters.AddWithValue("@n", name)
            Return CLng(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ' ---- views and procedures ----

    Private Shared Function HeadEnd(t As List(Of Token), ByRef isAlter As Boolean) As Integer
        isAlter = t(0).IsWord("ALTER") OrElse (t.Count > 2 AndAlso t(1).IsWord("OR"))
        Return If(t(1).IsWord("OR"), 4, 2)
    End Function

    Private Sub CreateView(t As List(Of Token))
        Dim isAlter As Boolean
        Dim k = HeadEnd(t, isAlter)
        Dim name = ReadName(t, k)
        Dim colList = ""
        If t(k).IsOp("(") Then
            Dim c = Translator.MatchClose(t, k)
            colList = " (" & Translator.Emit(t.GetRange(k + 1, c - k - 1)) & ")"
            k = c + 1
        End If
        While k < t.Count AndAlso Not t(k).IsWord("AS") : k += 1 : End While
        Dim body = t.GetRange(k + 1, t.Count - k - 1)
        While body.Count > 0 AndAlso body(body.Count - 1).IsOp(";") : body.RemoveAt(body.Count - 1) : End While
        Dim tr = R.Translate(body)
        Dim sel = tr.Sql
        If isAlter Then
            Exec($"DROP VIEW IF EXISTS {Q(name)}")
            Exec($"DELETE FROM __tsql_views WHERE name = '{name.Replace("'", "''")}'")
        End If
        Dim own = True
        Try
            S.Exec($"CREATE VIEW {Q(name)}{colList} AS {sel}")
        Catch ex As SqliteException When ex.Message.Contains("cannot reference objects in database")
            ' a view over another catalog lives in each session's temp schema
            own = False
            Dim sql = $"CREATE TEMP VIEW {Q(name)}{colList} AS {sel}"
            Exec(sql)
            Using cmd = S.Conn.CreateCommand()
                cmd.CommandText = "INSERT OR REPLACE INTO __tsql_views (name, sql) VALUES (@n, @s)"
                cmd.Parameters.AddWithValue("@n", name) : cmd.Parameters.AddWithValue("@s", sql)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw DbSession.MapError(ex, sel)
        End Try
        If own Then UpdateThrough(name, body)
        ' keep the types of the view's columns, expressions included, for the results read through it
        Dim cols = S.Describe(tr)
        If cols Is Nothing Then Return
        Dim viewNames = If(colList = "", cols.Select(Function(c) c.Name).ToList(), Translator.SplitCommas(Lex(colList.Trim().Trim("("c, ")"c)), 0, Lex(colList.Trim().Trim("("c, ")"c)).Count).Select(Function(p) p(0).Text).ToList())
        Using cmd = S.Conn.CreateCommand()
            cmd.CommandText = "DELETE FROM __tsql_columns WHERE tbl = @t"
            cmd.Parameters.AddWithValue("@t", name)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO __tsql_columns (tbl, col, decl) VALUES (@t, @c, @d)"
            Dim pc = cmd.Parameters.Add("@c", SqliteType.Text), pd = cmd.Parameters.Add("@d", SqliteType.Text)
            For i = 0 To Math.Min(cols.Count, viewNames.Count) - 1
                If cols(i).SqlType Is Nothing Then Continue For
                pc.Value = viewNames(i) : pd.Value = cols(i).ToDecl()
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' SQL Server lets an UPDATE of a view that reads one table (no join, grouping, DISTINCT, TOP or UNION) change the
    ''' table's rows under it. A SQLite view can't be changed, so an INSTEAD OF UPDATE trigger does it: each view column
    ''' that shows a table column as it is sets that column, in the row whose key the view shows, or else in the rows
    ''' whose shown columns hold the old values and that the view's condition picks.
    ''' </summary>
    Private Sub UpdateThrough(view As String, body As List(Of Token))
        ' Only a single-table view gets an UPDATE trigger, and no view takes INSERT or DELETE. SQL
        ' Server also allows these through a simple view, and allows an UPDATE through a join when
        ' it changes one base table.
        If body.Count < 4 OrElse Not body(0).IsWord("SELECT") OrElse body(1).IsWord("DISTINCT", "TOP") Then Return
        Dim from = -1, where = body.Count, depth = 0
        For j = 1 To body.Count - 1
            If body(j).IsOp("(") Then depth += 1
            If body(j).IsOp(")") Then depth -= 1
            If depth <> 0 Then Continue For
            If body(j).IsWord("JOIN", "APPLY", "GROUP", "HAVING", "UNION", "EXCEPT", "INTERSECT") Then Return
            If body(j).IsWord("FROM") AndAlso from < 0 Then from = j
            If body(j).IsWord("WHERE") AndAlso where = body.Count Then where = j
        Next
        If from < 0 OrElse from + 1 >= where OrElse Not body(from + 1).IsName Then Return
        Dim k = from + 1
        Dim table = ReadName(body, k)
        Dim nick = table
        If k < where AndAlso body(k).IsWord("AS") Then k += 1
        If k < where AndAlso body(k).IsName Then nick = body(k).Text : k += 1
        If k <> where Then Return
        Dim key As String = Nothing
        Using cmd = S.Conn.CreateCommand()
            cmd.CommandText = "SELECT name FROM pragma_table_info(@t) WHERE pk > 0"
            cmd.Parameters.AddWithValue("@t", table)
            Using r = cmd.ExecuteReader()
                If r.Read() Then key = r.GetString(0)
                If r.Read() Then key = Nothing
            End Using
        End Using
        Dim sets As New List(Of String), olds As New List(Of String)
        Dim byKey As String = Nothing
        Dim stmt As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(S.Conn.Handle, $"SELECT * FROM {Q(view)}", stmt) <> 0 OrElse stmt Is Nothing Then Return
        Using stmt
            For i = 0 To SQLitePCL.raw.sqlite3_column_count(stmt) - 1
                Dim shown = SQLitePCL.raw.sqlite3_column_name(stmt, i).utf8_to_string()
                Dim col = SQLitePCL.raw.sqlite3_column_origin_name(stmt, i).utf8_to_string()
                If String.IsNullOrEmpty(col) OrElse Not table.Equals(SQLitePCL.raw.sqlite3_column_table_name(stmt, i).utf8_to_string(), StringComparison.OrdinalIgnoreCase) Then Continue For
                sets.Add($"{Q(col)} = NEW.{Q(shown)}")
                olds.Add($"{Q(col)} IS OLD.{Q(shown)}")
                If col.Equals(key, StringComparison.OrdinalIgnoreCase) Then byKey = $"{Q(col)} = OLD.{Q(shown)}"
            Next
        End Using
        If sets.Count = 0 Then Return
        Dim match = byKey
        If match Is Nothing Then
            match = String.Join(" AND ", olds)
            If where < body.Count Then
                ' the condition's names as the trigger's UPDATE has them: not qualified by the table or its alias
                Dim cond = body.GetRange(where + 1, body.Count - where - 1)
                For j = cond.Count - 3 To 0 Step -1
                    If cond(j).IsName AndAlso cond(j + 1).IsOp(".") AndAlso (cond(j).Text.Equals(nick, StringComparison.OrdinalIgnoreCase) OrElse
                        cond(j).Text.Equals(table, StringComparison.OrdinalIgnoreCase)) Then cond.RemoveRange(j, 2)
                Next
                match &= " AND (" & Expr(cond) & ")"
            End If
        End If
        Exec($"CREATE TRIGGER {Q(view & "__update")} INSTEAD OF UPDATE ON {Q(view)} BEGIN UPDATE {Q(table)} SET {String.Join(", ", sets)} WHERE {match}; END")
    End Sub

    Private Sub CreateProc(t As List(Of Token))
        Dim isAlter As Boolean
        Dim k = HeadEnd(t, isAlter)
        Dim name = ReadName(t, k)
        If k + 1 < t.Count AndAlso t(k).IsOp(";") AndAlso t(k + 1).Kind = TokKind.Num Then k += 2
        Dim pStart = If(k < t.Count, t(k).Pos, Src.Length)
        Dim depth = 0
        Dim asIdx = -1, paramEnd = -1
        For j = k To t.Count - 1
            If t(j).IsOp("(") Then depth += 1
            If t(j).IsOp(")") Then depth -= 1
            ' Procedure options after WITH, such as RECOMPILE or EXECUTE AS, are left out of both
            ' the parameters and the body, so they have no effect.
            If depth = 0 AndAlso t(j).IsWord("WITH") AndAlso paramEnd < 0 Then paramEnd = j
            If depth = 0 AndAlso t(j).IsWord("AS") Then asIdx = j : Exit For
        Next
        If asIdx < 0 Then Throw New SqlServerError(102, 15, "Incorrect syntax near the end of CREATE PROCEDURE.")
        If paramEnd < 0 Then paramEnd = asIdx
        Dim paramText = If(paramEnd > k, Src.Substring(pStart, t(paramEnd).Pos - pStart), "")
        ' The body is stored as raw text and is not parsed here. A syntax error shows only when
        ' the procedure runs, whereas SQL Server reports it at CREATE.
        Dim body = Src.Substring(t(asIdx).EndPos)
        Using cmd = S.Conn.CreateCommand()
            cmd.CommandText = "INSERT OR REPLACE INTO __tsql_procs (name, params, body) VALUES (@n, @p, @b)"
            cmd.Parameters.AddWithValue("@n", name) : cmd.Parameters.AddWithValue("@p", paramText) : cmd.Parameters.AddWithValue("@b", body)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
