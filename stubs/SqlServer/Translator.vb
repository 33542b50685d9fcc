' Stand-in for SQL Server: rewrites one T-SQL statement (as tokens) into SQLite's dialect:
' brackets, dbo. and three-part names, INFORMATION_SCHEMA.TABLES/VIEWS, TOP, GETDATE(), string +, 'True'/'False' for bits,
' INSERT/DELETE without INTO/FROM, CAST/CONVERT, ISNULL, LEFT/RIGHT, DATEADD/DATEDIFF parts, text compared with a number.
Imports System.Text

''' <summary>
''' Rewrites one tokenized T-SQL statement for SQLite. Translator.Translate copies the token list,
''' runs its passes in a fixed order, collects the variable names that are still left, and has Emit
''' join the tokens into text. The result is a Translation holding the SQL, the first keyword, the
''' parameter names, the parameters bound to bit columns and the select-list type hints. MarkConcat,
''' BitLiterals and CompareConversions run before Functions renames CAST and CONVERT, so they still
''' see the SQL Server function names. Type hints come from DbSession's schema and from the values
''' of known variables.
''' </summary>
Public Class SelectItem
    Public Named As Boolean      ' has an alias or is a plain column
    Public Decl As String        ' type the expression has in SQL Server, when it can be told
End Class

Public Class Translation
    Public Sql As String
    Public Kind As String
    Public ParamNames As New HashSet(Of String)(StringComparer.Ordinal)
    Public BitParams As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public Items As List(Of SelectItem)
End Class

Public Class Translator
    Public Const NowExpr As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"
    Private Shared ReadOnly StringFuncs As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "LEFT", "RIGHT", "SUBSTRING", "SUBSTR", "LTRIM", "RTRIM", "TRIM", "UPPER", "LOWER", "REPLACE", "STR", "CONCAT",
        "FORMAT", "SPACE", "REPLICATE", "CHAR", "NCHAR", "QUOTENAME", "REVERSE", "STUFF", "DATENAME"}
    Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "TABLOCKX", "XLOCK", "PAGLOCK", "NOWAIT",
        "READUNCOMMITTED", "READCOMMITTED", "SERIALIZABLE", "REPEATABLEREAD", "INDEX"}

    Private ReadOnly _s As DbSession
    Private ReadOnly _vars As Dictionary(Of String, Object)

    Public Sub New(session As DbSession, vars As Dictionary(Of String, Object))
        _s = session : _vars = vars
    End Sub

    Public Function Translate(src As List(Of Token)) As Translation
        Dim t As New List(Of Token)(src)
        Dim r As New Translation
        r.Kind = If(t.Count > 0, t(0).Upper, "")
        NormalizeNames(t)
        InformationSchema(t)
        CheckTables(t)
        r.Items = SelectItems(t, 0)
        MarkConcat(t)
        BitLiterals(t, r)
        CompareConversions(t)
        TopToLimit(t)
        InsertDelete(t)
        Functions(t)
        For Each tok In t
            If tok.Kind = TokKind.Var AndAlso Not tok.Text.StartsWith("@@") Then r.ParamNames.Add(tok.Text)
        Next
        r.Sql = Emit(t)
        Return r
    End Function

    Public Shared Function Emit(t As List(Of Token)) As String
        Dim sb As New StringBuilder
        For i = 0 To t.Count - 1
            If i > 0 AndAlso Not t(i).IsOp(".") AndAlso Not t(i - 1).IsOp(".") Then sb.Append(" "c)
            sb.Append(t(i).ToSqlite())
        Next
        Return sb.ToString()
    End Function

    ' ---- helpers on token lists ----

    Public Shared Function MatchClose(t As List(Of Token), open As Integer) As Integer
        Dim depth = 0
        For j = open To t.Count - 1
            If t(j).IsOp("(") Then depth += 1
            If t(j).IsOp(")") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return t.Count - 1
    End Function

    Public Shared Function MatchOpen(t As List(Of Token), close As Integer) As Integer
        Dim depth = 0
        For j = close To 0 Step -1
            If t(j).IsOp(")") Then depth += 1
            If t(j).IsOp("(") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return -1
    End Function

    ''' <summary>Splits t(from..toExcl-1) at commas outside parentheses.</summary>
    Public Shared Function SplitCommas(t As List(Of Token), from As Integer, toExcl As Integer) As List(Of List(Of Token))
        Dim parts As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim depth = 0
        For j = from To toExcl - 1
            If t(j).IsOp("(") Then depth += 1
            If t(j).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso t(j).IsOp(",") Then
                parts.Add(cur) : cur = New List(Of Token)
            Else
                cur.Add(t(j))
            End If
        Next
        If cur.Count > 0 OrElse parts.Count > 0 Then parts.Add(cur)
        Return parts
    End Function

    Public Shared Function TypeText(t As IEnumerable(Of Token)) As String
        Dim sb As New StringBuilder
        For Each x In t : sb.Append(x.Text) : Next
        Return sb.ToString().ToUpperInvariant()
    End Function

    Private Shared Function IsDbo(t As Token) As Boolean
        Return t IsNot Nothing AndAlso t.IsName AndAlso t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)
    End Function

    ' ---- passes ----

    Private Sub NormalizeNames(t As List(Of Token))
        For k = t.Count - 2 To 1 Step -1
            If t(k).IsOp(".") AndAlso t(k - 1).IsWord("FROM", "JOIN", "INTO", "UPDATE") AndAlso t(k + 1).IsName Then t.RemoveAt(k)
        Next
        Dim i = 0
        While i < t.Count
            If t(i).IsWord("FROM", "JOIN", "INTO", "UPDATE", "SELECT", "WHERE", "AND", "OR", "ON", "BY") Then i += 1 : Continue While
            If t(i).IsName AndAlso (i = 0 OrElse Not t(i - 1).IsOp(".")) Then
                Dim parts As New List(Of Token) From {t(i)}
                Dim j = i
                While j + 1 < t.Count AndAlso t(j + 1).IsOp(".")
                    If j + 2 < t.Count AndAlso t(j + 2).IsName Then
                        parts.Add(t(j + 2)) : j += 2
                    ElseIf j + 2 < t.Count AndAlso t(j + 2).IsOp(".") Then
                        parts.Add(Nothing) : j += 1
                    Else
                        Exit While
                    End If
                End While
                If parts.Count >= 2 Then
                    Dim keep As New List(Of Token)(parts)
                    If IsDbo(keep(0)) Then
                        keep.RemoveAt(0)
                    ElseIf keep.Count >= 3 AndAlso (keep(1) Is Nothing OrElse IsDbo(keep(1))) Then
                        keep.RemoveAt(1)
                        If keep(0).Text.Equals(_s.CatalogName, StringComparison.OrdinalIgnoreCase) Then
                            keep.RemoveAt(0)
                        Else
                            keep(0) = New Token(TokKind.QIdent, _s.SchemaAlias(keep(0).Text))
                        End If
                    End If
                    If keep.Count <> parts.Count Then
                        t.RemoveRange(i, j - i + 1)
                        Dim ins As New List(Of Token)
                        For k = 0 To keep.Count - 1
                            If k > 0 Then ins.Add(New Token(TokKind.Op, "."))
                            ins.Add(keep(k))
                        Next
                        t.InsertRange(i, ins)
                        i += ins.Count
                        Continue While
                    End If
                End If
                i = j + 1
                Continue While
            End If
            i += 1
        End While
    End Sub

    ''' <summary>INFORMATION_SCHEMA.TABLES and .VIEWS, read from the catalog's own schema.</summary>
    Private Sub InformationSchema(t As List(Of Token))
        For i = t.Count - 3 To 0 Step -1
            If Not (t(i).IsName AndAlso t(i).Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) AndAlso t(i + 1).IsOp(".")) Then Continue For
            Dim view = t(i + 2).Text.ToUpperInvariant()
            If view <> "VIEWS" AndAlso view <> "TABLES" Then Continue For
            Dim cat = _s.CatalogName.Replace("'", "''")
            ' In this stub TABLE_SCHEMA is always 'dbo', and other INFORMATION_SCHEMA views such
            ' as COLUMNS are left untouched, unlike SQL Server, which serves them all.
            Dim sql = $"(SELECT '{cat}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE CI_AS AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE " &
                $"FROM main.sqlite_master WHERE type IN ({If(view = "VIEWS", "'view'", "'table','view'")}) AND name NOT LIKE 'sqlite%' AND name NOT LIKE '\_\_tsql%' ESCAPE '\' " &
                "UNION SELECT '" & cat & "', 'dbo', name, 'VIEW' FROM main.__tsql_views)"
            Dim aliased = i + 3 < t.Count AndAlso (t(i + 3).IsWord("AS") OrElse (t(i + 3).IsName AndAlso Not t(i + 3).IsWord(ClauseEnd)))
            t.RemoveRange(i, 3)
            t.Insert(i, New Token(TokKind.Raw, sql & If(aliased, "", " AS " & view)))
        Next
    End Sub

    Private Shared ReadOnly ClauseEnd As String() = {"WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "ON", "JOIN",
        "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "OUTER", "SET", "VALUES", "SELECT", "OPTION"}

    ''' <summary>Unqualified table names are looked up in the session's own catalog only, as SQL Server does
    ''' (SQLite would also search the attached catalogs).</summary>
    Private Sub CheckTables(t As List(Of Token))
        ' Statements that begin with WITH and names that start with # skip this check, so an
        ' unknown table there is not reported with error 208 as SQL Server would report it.
        If t.Count = 0 OrElse t(0).IsWord("WITH") Then Return
        Dim known = _s.Schema.MainObjects
        Dim hasFrom = False, depth = 0
        For Each x In t
            If x.IsOp("(") Then depth += 1
            If x.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso x.IsWord("FROM") Then hasFrom = True
        Next
        For i = 0 To t.Count - 2
            If Not t(i).IsWord("FROM", "JOIN", "INTO", "UPDATE") Then Continue For
            If t(i).IsWord("UPDATE") AndAlso (i > 0 OrElse hasFrom) Then Continue For
            Dim j = i + 1
            Do
                If j >= t.Count Then Exit Do
                Dim x = t(j)
                Dim nextTok = If(j + 1 < t.Count, t(j + 1), Nothing)
                If x.IsName AndAlso Not x.Text.StartsWith("#") AndAlso Not (nextTok IsNot Nothing AndAlso (nextTok.IsOp(".") OrElse (nextTok.IsOp("(") AndAlso Not t(i).IsWord("INTO")))) Then
                    If Not known.Contains(x.Text) Then Throw New SqlServerError(208, 16, $"Invalid object name '{x.Text}'.")
                End If
                If Not t(i).IsWord("FROM") Then Exit Do
                Dim d = 0, k = j, found = False
                While k < t.Count
                    If t(k).IsOp("(") Then d += 1
                    If t(k).IsOp(")") Then
                        d -= 1
                        If d < 0 Then Exit While
                    End If
                    If d = 0 AndAlso t(k).IsWord(ClauseEnd) Then Exit While
                    If d = 0 AndAlso t(k).IsOp(",") Then found = True : Exit While
                    k += 1
                End While
                If Not found Then Exit Do
                j = k + 1
            Loop
        Next
    End Sub

    Private Shared ReadOnly ListEnd As String() = {"FROM", "INTO", "UNION", "WHERE", "GROUP", "ORDER", "EXCEPT", "INTERSECT", "HAVING"}

    ''' <summary>The top-level select list with names and type hints, or Nothing when it can't be mapped.</summary>
    Public Function SelectItems(t As List(Of Token), start As Integer) As List(Of SelectItem)
        If start >= t.Count OrElse Not t(start).IsWord("SELECT") Then Return Nothing
        Dim k = start + 1
        If k < t.Count AndAlso t(k).IsWord("DISTINCT", "ALL") Then k += 1
        If k < t.Count AndAlso t(k).IsWord("TOP") Then
            k += 1
            If k < t.Count AndAlso t(k).IsOp("(") Then k = MatchClose(t, k) + 1 Else k += 1
            If k < t.Count AndAlso t(k).IsWord("PERCENT") Then k += 1
            If k + 1 < t.Count AndAlso t(k).IsWord("WITH") AndAlso t(k + 1).IsWord("TIES") Then k += 2
        End If
        Dim e = k, depth = 0
        While e < t.Count
            If t(e).IsOp("(") Then depth += 1
            If t(e).IsOp(")") Then
                depth -= 1
                If depth < 0 Then Exit While
            End If
            If depth = 0 AndAlso t(e).IsWord(ListEnd) Then Exit While
            e += 1
        End While
        Dim items As New List(Of SelectItem)
        For Each it In SplitCommas(t, k, e)
            If it.Count = 0 OrElse it(it.Count - 1).IsOp("*") Then Return Nothing
            Dim si As New SelectItem
            Dim expr = it
            Dim last = it(it.Count - 1)
            If it.Count >= 3 AndAlso it(it.Count - 2).IsWord("AS") Then
                si.Named = True : expr = it.GetRange(0, it.Count - 2)
            ElseIf it.Count >= 3 AndAlso it(0).IsName AndAlso it(1).IsOp("=") Then
                si.Named = True : expr = it.GetRange(2, it.Count - 2)
            ElseIf it.Count >= 2 AndAlso (last.IsName OrElse last.Kind = TokKind.Str) AndAlso Not last.IsWord("END") AndAlso
                   (it(it.Count - 2).Kind <> TokKind.Op OrElse it(it.Count - 2).IsOp(")")) Then
                si.Named = True : expr = it.GetRange(0, it.Count - 1)
            End If
            If IsColumnRef(expr) Then si.Named = True
            si.Decl = Hint(expr)
            items.Add(si)
        Next
        Return items
    End Function

    Private Shared Function IsColumnRef(e As List(Of Token)) As Boolean
        If e.Count = 0 OrElse e.Count Mod 2 = 0 Then Return False
        For j = 0 To e.Count - 1
            If j Mod 2 = 0 AndAlso Not e(j).IsName Then Return False
            If j Mod 2 = 1 AndAlso Not e(j).IsOp(".") Then Return False
        Next
        Return True
    End Function

    Private Function Hint(e As List(Of Token)) As String
        If e.Count = 0 Then Return Nothing
        If IsColumnRef(e) Then Return _s.Schema.DeclByColumn(e(e.Count - 1).Text)
        Dim f = e(0)
        If e(0).IsOp("(") AndAlso MatchClose(e, 0) = e.Count - 1 Then
            Dim inner = e.GetRange(1, e.Count - 2)
            If inner.Count > 0 AndAlso inner(0).IsWord("SELECT") Then
                Dim its = SelectItems(inner, 0)
                Return If(its IsNot Nothing AndAlso its.Count > 0, its(0).Decl, Nothing)
            End If
            Return Hint(inner)
        End If
        If f.IsWord("CASE") Then Return CaseHint(e)
        Dim arith = ArithHint(e)
        If arith IsNot Nothing Then Return If(arith = "", Nothing, arith)
        If e.Count < 3 OrElse Not e(1).IsOp("(") OrElse f.Kind <> TokKind.Ident Then Return Nothing
        Dim close = MatchClose(e, 1)
        If close <> e.Count - 1 Then Return Nothing
        Select Case f.Upper
            Case "CAST", "TRY_CAST"
                For j = close - 1 To 2 Step -1
                    If e(j).IsWord("AS") AndAlso Depth(e, 1, j) = 1 Then Return TypeText(e.GetRange(j + 1, close - j - 1))
                Next
            Case "CONVERT", "TRY_CONVERT"
                Dim args = SplitCommas(e, 2, close)
                Return TypeText(args(0))
            Case "COUNT" : Return "INT"
            Case "COUNT_BIG" : Return "BIGINT"
            Case "GETDATE", "SYSDATETIME", "GETUTCDATE", "DATEADD", "EOMONTH" : Return "DATETIME"
            Case "LEN", "CHARINDEX", "DATEDIFF", "DATEPART", "YEAR", "MONTH", "DAY" : Return "INT"
            Case "SUM", "MAX", "MIN", "AVG", "ISNULL", "COALESCE", "ABS", "ROUND", "FLOOR", "CEILING"
                Dim args = SplitCommas(e, 2, close)
                If args.Count > 0 Then
                    Dim a = args(0)
                    If a.Count > 0 AndAlso a(0).IsWord("DISTINCT") Then a = a.GetRange(1, a.Count - 1)
                    Return Hint(a)
                End If
            Case Else
                If StringFuncs.Contains(f.Text) Then Return "NVARCHAR"
        End Select
        Return Nothing
    End Function

    ''' <summary>For a + - * / expression: the operand type that wins by SQL Server's precedence; "" when unknown, Nothing when not arithmetic.</summary>
    Private Function ArithHint(e As List(Of Token)) As String
        Dim parts As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim depth = 0, caseDepth = 0
        For j = 0 To e.Count - 1
            Dim x = e(j)
            If x.IsOp("(") Then depth += 1
            If x.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso x.IsWord("CASE") Then caseDepth += 1
            If depth = 0 AndAlso x.IsWord("END") Then caseDepth -= 1
            If depth = 0 AndAlso caseDepth = 0 AndAlso j > 0 AndAlso (x.IsOp("+") OrElse x.IsOp("-") OrElse x.IsOp("*") OrElse x.IsOp("/") OrElse x.IsOp("||")) AndAlso
               Not (e(j - 1).Kind = TokKind.Op AndAlso Not e(j - 1).IsOp(")")) Then
                parts.Add(cur) : cur = New List(Of Token)
            Else
                cur.Add(x)
            End If
        Next
        parts.Add(cur)
        If parts.Count < 2 Then Return Nothing
        Dim rank = 0
        Dim best As String = ""
        For Each p In parts
            If p.Count = 0 Then Continue For
            Dim h As String
            If p.Count = 1 AndAlso p(0).Kind = TokKind.Num Then
                h = If(p(0).Text.Contains("."c), "DECIMAL(18,6)", "INT")
            Else
                h = Hint(p)
                If h Is Nothing Then Return ""
            End If
            Dim fam = ColumnInfo.Family(h)
            Dim r = If(fam = "text", 5, If(fam = "datetime", 4, If(fam = "float", 3, If(fam = "decimal", 2, If(fam = "int" OrElse fam = "bit", 1, 0)))))
            If r > rank Then rank = r : best = If(fam = "bit", "INT", h)
        Next
        Return best
    End Function

    Private Shared Function Depth(e As List(Of Token), from As Integer, upTo As Integer) As Integer
        Dim d = 0
        For j = from To upTo - 1
            If e(j).IsOp("(") Then d += 1
            If e(j).IsOp(")") Then d -= 1
        Next
        Return d
    End Function

    Private Function CaseHint(e As List(Of Token)) As String
        Dim results As New List(Of List(Of Token))
        Dim cur As List(Of Token) = Nothing
        Dim depth = 0, caseDepth = 0
        For j = 0 To e.Count - 1
            Dim x = e(j)
            If x.IsOp("(") Then depth += 1
            If x.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso x.IsWord("CASE") Then caseDepth += 1
            If depth = 0 AndAlso caseDepth = 1 AndAlso x.IsWord("WHEN", "ELSE", "END", "THEN") Then
                If cur IsNot Nothing Then results.Add(cur)
                cur = If(x.IsWord("THEN", "ELSE"), New List(Of Token), Nothing)
                If x.IsWord("END") Then caseDepth -= 1
                Continue For
            End If
            If depth = 0 AndAlso x.IsWord("END") Then caseDepth -= 1
            If cur IsNot Nothing Then cur.Add(x)
        Next
        Dim found As String = Nothing
        For Each r In results
            If r.Count = 1 AndAlso (r(0).Kind = TokKind.Num OrElse r(0).IsWord("NULL")) Then Continue For
            Dim h = Hint(r)
            If h Is Nothing Then Return Nothing
            If found Is Nothing Then
                found = h
            ElseIf ColumnInfo.Family(found) <> ColumnInfo.Family(h) Then
                Return Nothing
            End If
        Next
        Return found
    End Function

    Private Function VarIsString(name As String) As Boolean
        Dim v As Object = Nothing
        Return _vars IsNot Nothing AndAlso _vars.TryGetValue(name, v) AndAlso TypeOf v Is String
    End Function

    Private Function FuncStringy(t As List(Of Token), f As Integer) As Boolean
        Dim name = t(f).Text
        If StringFuncs.Contains(name) Then Return True
        Dim close = MatchClose(t, f + 1)
        Select Case name.ToUpperInvariant()
            Case "CAST", "TRY_CAST"
                For j = close - 1 To f + 2 Step -1
                    If t(j).IsWord("AS") Then Return ColumnInfo.Family(TypeText(t.GetRange(j + 1, close - j - 1))) = "text"
                Next
            Case "CONVERT", "TRY_CONVERT"
                Dim args = SplitCommas(t, f + 2, close)
                Return args.Count > 0 AndAlso ColumnInfo.Family(TypeText(args(0))) = "text"
            Case "ISNULL", "COALESCE"
                Return f + 2 < t.Count AndAlso OperandStringy(t, f + 2)
        End Select
        Return False
    End Function

    ''' <summary>True when the operand that starts at k is a string.</summary>
    Private Function OperandStringy(t As List(Of Token), k As Integer) As Boolean
        Dim n = t(k)
        If n.Kind = TokKind.Str Then Return True
        If n.Kind = TokKind.Var Then Return VarIsString(n.Text)
        If n.IsName Then
            If k + 1 < t.Count AndAlso t(k + 1).IsOp("(") Then Return FuncStringy(t, k)
            Dim j = k
            While j + 2 < t.Count AndAlso t(j + 1).IsOp(".") AndAlso t(j + 2).IsName : j += 2 : End While
            Return _s.Schema.FamilyByColumn(t(j).Text) = "text"
        End If
        Return False
    End Function

    ''' <summary>
    ''' A + becomes || only when one side is known to be text; when neither side's type can be told,
    ''' the + stays as addition in SQLite, whereas SQL Server would concatenate two strings.
    ''' </summary>
    Private Sub MarkConcat(t As List(Of Token))
        For k = 1 To t.Count - 2
            If Not t(k).IsOp("+") Then Continue For
            Dim p = t(k - 1)
            Dim left = False
            If p.Kind = TokKind.Str Then
                left = True
            ElseIf p.Kind = TokKind.Var Then
                left = VarIsString(p.Text)
            ElseIf p.IsName Then
                left = _s.Schema.FamilyByColumn(p.Text) = "text"
            ElseIf p.IsOp(")") Then
                Dim m = MatchOpen(t, k - 1)
                left = m > 0 AndAlso t(m - 1).Kind = TokKind.Ident AndAlso FuncStringy(t, m - 1)
            End If
            If left OrElse OperandStringy(t, k + 1) Then t(k) = New Token(TokKind.Op, "||")
        Next
    End Sub

    Private Shared Function IsCompare(x As Token) As Boolean
        Return x.IsOp("=") OrElse x.IsOp("<>") OrElse x.IsOp("!=")
    End Function

    ''' <summary>The table and column a literal or parameter at k is compared with or stored into.</summary>
    Private Function TargetColumn(t As List(Of Token), k As Integer, ByRef table As String) As String
        table = Nothing
        If t.Count > 1 AndAlso t(0).IsWord("UPDATE") AndAlso t(1).IsName Then table = t(1).Text
        If t.Count > 2 AndAlso t(0).IsWord("INSERT") Then table = If(t(1).IsWord("INTO"), t(2).Text, t(1).Text)
        If k >= 2 AndAlso IsCompare(t(k - 1)) AndAlso t(k - 2).IsName Then Return t(k - 2).Text
        If k + 2 < t.Count AndAlso IsCompare(t(k + 1)) AndAlso t(k + 2).IsName Then
            Dim j = k + 2
            While j + 2 < t.Count AndAlso t(j + 1).IsOp(".") AndAlso t(j + 2).IsName : j += 2 : End While
            Return t(j).Text
        End If
        ' a value in INSERT ... (cols) VALUES (...)
        Dim depth = 0, o = -1
        For j = k - 1 To 0 Step -1
            If t(j).IsOp(")") Then depth += 1
            If t(j).IsOp("(") Then
                If depth = 0 Then o = j : Exit For
                depth -= 1
            End If
        Next
        If o < 1 OrElse Not t(o - 1).IsWord("VALUES") Then Return Nothing
        Dim pos = SplitCommas(t, o + 1, k + 1).Count - 1
        Dim c = o - 2
        If c < 1 OrElse Not t(c).IsOp(")") Then Return Nothing
        Dim co = MatchOpen(t, c)
        Dim cols = SplitCommas(t, co + 1, c)
        If pos >= cols.Count OrElse cols(pos).Count = 0 Then Return Nothing
        If co > 0 AndAlso t(co - 1).IsName Then table = t(co - 1).Text
        Return cols(pos)(cols(pos).Count - 1).Text
    End Function

    Private Sub BitLiterals(t As List(Of Token), r As Translation)
        For k = 0 To t.Count - 1
            Dim x = t(k)
            Dim isLit = x.Kind = TokKind.Str AndAlso (x.Text.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse x.Text.Equals("False", StringComparison.OrdinalIgnoreCase))
            If Not isLit AndAlso x.Kind <> TokKind.Var Then Continue For
            Dim table As String = Nothing
            Dim col = TargetColumn(t, k, table)
            Dim fam = If(col Is Nothing, Nothing, _s.Schema.FamilyOf(table, col))
            If isLit Then
                If fam <> "text" Then t(k) = New Token(TokKind.Num, If(x.Text.Equals("True", StringComparison.OrdinalIgnoreCase), "1", "0"))
            ElseIf fam = "bit" Then
                r.BitParams.Add(x.Text)
            End If
        Next
    End Sub

    Private Shared ReadOnly CompareOps As String() = {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>"}
    Private Shared ReadOnly NotOperand As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "AND", "OR", "NOT", "WHERE", "ON", "WHEN", "THEN", "ELSE", "END", "CASE", "IS", "NULL", "LIKE", "IN", "BETWEEN", "SELECT", "FROM",
        "JOIN", "AS", "ORDER", "GROUP", "BY", "HAVING", "UNION", "EXCEPT", "INTERSECT", "SET", "VALUES", "ESCAPE", "EXISTS", "DISTINCT",
        "TOP", "ASC", "DESC", "INNER", "LEFT", "RIGHT", "OUTER", "CROSS", "FULL", "ALL", "ANY", "SOME", "IF", "WHILE", "RETURN", "INTO",
        "UPDATE", "DELETE", "INSERT"}

    ''' <summary>True when the token at j is part of an operand: a value, a column, a function name or an arithmetic sign.</summary>
    Private Shared Function InOperand(t As List(Of Token), j As Integer) As Boolean
        Dim x = t(j)
        Select Case x.Kind
            Case TokKind.Num, TokKind.Str, TokKind.Var, TokKind.Bin, TokKind.Raw, TokKind.QIdent : Return True
            Case TokKind.Ident
                Return Not NotOperand.Contains(x.Text) OrElse (x.IsWord("LEFT", "RIGHT") AndAlso j + 1 < t.Count AndAlso t(j + 1).IsOp("("))
            Case Else
                Return x.IsOp(".") OrElse x.IsOp("+") OrElse x.IsOp("-") OrElse x.IsOp("*") OrElse x.IsOp("/") OrElse x.IsOp("%") OrElse x.IsOp("||")
        End Select
    End Function

    ''' <summary>The declared type of an operand, or Nothing when it can't be told.</summary>
    Private Function OperandDecl(e As List(Of Token)) As String
        If e.Count = 1 Then
            Select Case e(0).Kind
                Case TokKind.Num : Return If(e(0).Text.IndexOfAny({"."c, "e"c, "E"c}) >= 0, "FLOAT", "INT")
                Case TokKind.Str : Return "NVARCHAR"
                Case TokKind.Var
                    Dim v As Object = Nothing
                    If _vars Is Nothing OrElse Not _vars.TryGetValue(e(0).Text, v) Then Return Nothing
                    If TypeOf v Is String Then Return "NVARCHAR"
                    If TypeOf v Is Long OrElse TypeOf v Is Integer Then Return "INT"
                    If TypeOf v Is Double OrElse TypeOf v Is Decimal Then Return "FLOAT"
                    Return Nothing
            End Select
        End If
        Return Hint(e)
    End Function

    ''' <summary>
    ''' A comparison of text with a number compares numbers, as SQL Server does by its data type precedence:
    ''' the text side is converted to the number's type (an error when it is not a number).
    ''' </summary>
    Private Sub CompareConversions(t As List(Of Token))
        Dim k = 0
        While k < t.Count
            If t(k).Kind <> TokKind.Op OrElse Array.IndexOf(CompareOps, t(k).Text) < 0 Then k += 1 : Continue While
            Dim s = k - 1
            While s >= 0
                If t(s).IsOp(")") Then
                    s = MatchOpen(t, s) - 1
                    If s >= 0 AndAlso t(s).Kind = TokKind.Ident AndAlso InOperand(t, s) Then s -= 1
                ElseIf t(s).IsWord("END") Then
                    Dim d = 0
                    While s >= 0
                        If t(s).IsWord("END") Then d += 1
                        If t(s).IsWord("CASE") Then d -= 1
                        s -= 1
                        If d = 0 Then Exit While
                    End While
                ElseIf InOperand(t, s) Then
                    s -= 1
                Else
                    Exit While
                End If
            End While
            s += 1
            ' SET col = value and SELECT alias = expr assign, they don't compare
            If t(k).IsOp("=") AndAlso (s = 0 OrElse t(s - 1).IsOp(",") OrElse t(s - 1).IsWord("SET", "SELECT", "DISTINCT")) Then k += 1 : Continue While
            Dim e = k + 1
            While e < t.Count
                If t(e).IsOp("(") Then
                    e = MatchClose(t, e) + 1
                ElseIf t(e).IsWord("CASE") Then
                    Dim d = 0
                    While e < t.Count
                        If t(e).IsWord("CASE") Then d += 1
                        If t(e).IsWord("END") Then d -= 1
                        e += 1
                        If d = 0 Then Exit While
                    End While
                ElseIf InOperand(t, e) Then
                    e += 1
                Else
                    Exit While
                End If
            End While
            If s >= k OrElse e <= k + 1 Then k += 1 : Continue While
            Dim left = OperandDecl(t.GetRange(s, k - s)), right = OperandDecl(t.GetRange(k + 1, e - k - 1))
            Dim lf = ColumnInfo.Family(left), rf = ColumnInfo.Family(right)
            Dim numeric = Function(f As String) f = "int" OrElse f = "float" OrElse f = "decimal" OrElse f = "bit"
            If lf = "text" AndAlso numeric(rf) Then
                k += WrapCast(t, s, k, right)
            ElseIf rf = "text" AndAlso numeric(lf) Then
                WrapCast(t, k + 1, e, left)
            End If
            k += 1
        End While
    End Sub

    ''' <summary>Wraps t(from..toExcl-1) in a conversion to typ; returns the number of tokens added.</summary>
    Private Shared Function WrapCast(t As List(Of Token), from As Integer, toExcl As Integer, typ As String) As Integer
        t.Insert(toExcl, New Token(TokKind.Op, ")"))
        t.Insert(toExcl, New Token(TokKind.Str, typ.ToUpperInvariant()))
        t.Insert(toExcl, New Token(TokKind.Op, ","))
        t.Insert(from, New Token(TokKind.Op, "("))
        t.Insert(from, New Token(TokKind.Ident, "tsql_cast"))
        Return 5
    End Function

    Private Shared Sub TopToLimit(t As List(Of Token))
        For s = t.Count - 1 To 0 Step -1
            If Not t(s).IsWord("SELECT") Then Continue For
            Dim k = s + 1
            If k < t.Count AndAlso t(k).IsWord("DISTINCT", "ALL") Then k += 1
            If k >= t.Count OrElse Not t(k).IsWord("TOP") Then Continue For
            Dim topStart = k
            k += 1
            Dim limit As List(Of Token)
            If t(k).IsOp("(") Then
                Dim e = MatchClose(t, k)
                limit = t.GetRange(k + 1, e - k - 1)
                k = e + 1
            Else
                limit = New List(Of Token) From {t(k)}
                k += 1
            End If
            ' TOP ... PERCENT loses its limit in this stub, so every row is returned, and WITH
            ' TIES is dropped, so tied rows past the limit are cut; SQL Server honours both.
            Dim percent = False
            If k < t.Count AndAlso t(k).IsWord("PERCENT") Then percent = True : k += 1
            If k + 1 < t.Count AndAlso t(k).IsWord("WITH") AndAlso t(k + 1).IsWord("TIES") Then k += 2
            Dim scopeEnd = t.Count, depth = 0
            For j = s + 1 To t.Count - 1
                If t(j).IsOp("(") Then depth += 1
                If t(j).IsOp(")") Then
                    If depth = 0 Then scopeEnd = j : Exit For
                    depth -= 1
                End If
            Next
            ' a member of a UNION keeps its own limit inside a subquery
            Dim memberEnd = -1
            depth = 0
            For j = s + 1 To scopeEnd - 1
                If t(j).IsOp("(") Then depth += 1
                If t(j).IsOp(")") Then depth -= 1
                If depth = 0 AndAlso t(j).IsWord("UNION", "EXCEPT", "INTERSECT") Then memberEnd = j : Exit For
            Next
            Dim compound = memberEnd >= 0 OrElse (s > 0 AndAlso t(s - 1).IsWord("UNION", "ALL", "EXCEPT", "INTERSECT"))
            If memberEnd < 0 Then memberEnd = scopeEnd
            If compound Then
                If Not percent Then
                    t.Insert(memberEnd, New Token(TokKind.Op, ")"))
                    t.InsertRange(memberEnd, limit)
                    t.Insert(memberEnd, New Token(TokKind.Ident, "LIMIT"))
                Else
                    t.Insert(memberEnd, New Token(TokKind.Op, ")"))
                End If
                t.RemoveRange(topStart, k - topStart)
                t.InsertRange(s, {New Token(TokKind.Ident, "SELECT"), New Token(TokKind.Op, "*"), New Token(TokKind.Ident, "FROM"), New Token(TokKind.Op, "(")})
                Continue For
            End If
            If Not percent Then
                t.Insert(scopeEnd, New Token(TokKind.Ident, "LIMIT"))
                t.InsertRange(scopeEnd + 1, limit)
            End If
            t.RemoveRange(topStart, k - topStart)
        Next
    End Sub

    Private Shared Sub InsertDelete(t As List(Of Token))
        If t.Count < 2 Then Return
        If t(0).IsWord("INSERT") AndAlso Not t(1).IsWord("INTO") Then t.Insert(1, New Token(TokKind.Ident, "INTO"))
        If t(0).IsWord("DELETE") AndAlso Not t(1).IsWord("FROM") Then
            If t.Count > 2 AndAlso t(2).IsWord("FROM") Then t.RemoveAt(1) Else t.Insert(1, New Token(TokKind.Ident, "FROM"))
        End If
    End Sub

    Private Sub Functions(t As List(Of Token))
        Dim i = 0
        While i < t.Count
            Dim x = t(i)
            Dim isCall = i + 1 < t.Count AndAlso t(i + 1).IsOp("(")
            If x.Kind = TokKind.Var Then
                Select Case x.Text.ToUpperInvariant()
                    Case "@@IDENTITY" : t(i) = New Token(TokKind.Raw, "last_insert_rowid()")
                    Case "@@ROWCOUNT" : t(i) = New Token(TokKind.Raw, "changes()")
                    ' @@TRANCOUNT is only ever 0 or 1 here, while SQL Server counts nested
                    ' transactions; @@SPID is always 51 and @@ERROR always 0, whereas SQL Server
                    ' gives the session id and the last statement's error number.
                    Case "@@TRANCOUNT" : t(i) = New Token(TokKind.Num, If(_s.InTransaction, "1", "0"))
                    Case "@@VERSION" : t(i) = New Token(TokKind.Str, "Microsoft SQL Server 2016 (stand-in)")
                    Case "@@SPID" : t(i) = New Token(TokKind.Num, "51")
                    Case "@@ERROR" : t(i) = New Token(TokKind.Num, "0")
                End Select
            ElseIf x.IsWord("CURRENT_TIMESTAMP") AndAlso Not isCall Then
                t(i) = New Token(TokKind.Raw, NowExpr)
            ElseIf x.IsWord("COLLATE") AndAlso i + 1 < t.Count Then
                ' The COLLATE clause and its collation name are dropped in this stub, so the
                ' collation named in the statement is not applied as it would be in SQL Server.
                t.RemoveRange(i, 2) : Continue While
            ElseIf x.IsWord("WITH") AndAlso isCall AndAlso i + 2 < t.Count AndAlso Hints.Contains(t(i + 2).Text) Then
                ' Table hints are removed here, so the locking they request in SQL Server does not
                ' take effect.
                t.RemoveRange(i, MatchClose(t, i + 1) - i + 1) : Continue While
            ElseIf x.IsOp("(") AndAlso i > 0 AndAlso t(i - 1).IsName AndAlso i + 2 < t.Count AndAlso t(i + 1).IsWord("NOLOCK") AndAlso t(i + 2).IsOp(")") Then
                t.RemoveRange(i, 3) : Continue While
            ElseIf x.IsWord("UNION", "EXCEPT", "INTERSECT") Then
                Dim k = i + 1
                If k < t.Count AndAlso t(k).IsWord("ALL") Then k += 1
                If k + 1 < t.Count AndAlso t(k).IsOp("(") AndAlso t(k + 1).IsWord("SELECT") Then
                    t.RemoveAt(MatchClose(t, k)) : t.RemoveAt(k)
                End If
            ElseIf x.Kind = TokKind.Ident AndAlso isCall Then
                Dim close = MatchClose(t, i + 1)
                Select Case x.Upper
                    ' SYSDATETIMEOFFSET becomes plain local time with no offset in this stub,
                    ' unlike SQL Server.
                    Case "GETDATE", "SYSDATETIME", "SYSDATETIMEOFFSET"
                        t.RemoveRange(i, close - i + 1) : t.Insert(i, New Token(TokKind.Raw, NowExpr))
                    Case "GETUTCDATE", "SYSUTCDATETIME"
                        t.RemoveRange(i, close - i + 1) : t.Insert(i, New Token(TokKind.Raw, "strftime('%Y-%m-%d %H:%M:%f','now')"))
                    ' SCOPE_IDENTITY and IDENT_CURRENT both become last_insert_rowid() here, and
                    ' IDENT_CURRENT's table argument is dropped, though in SQL Server it gives the
                    ' last identity value of that table from any session.
                    Case "SCOPE_IDENTITY", "IDENT_CURRENT"
                        t.RemoveRange(i, close - i + 1) : t.Insert(i, New Token(TokKind.Raw, "last_insert_rowid()"))
                    Case "ISNULL" : t(i) = New Token(TokKind.Ident, "ifnull")
                    Case "LEFT" : t(i) = New Token(TokKind.Ident, "tsql_left")
                    Case "RIGHT" : t(i) = New Token(TokKind.Ident, "tsql_right")
                    Case "CAST", "TRY_CAST"
                        For j = close - 1 To i + 2 Step -1
                            If t(j).IsWord("AS") AndAlso Depth(t, i + 1, j) = 1 Then
                                Dim typ = TypeText(t.GetRange(j + 1, close - j - 1))
                                t.RemoveRange(j, close - j)
                                t.Insert(j, New Token(TokKind.Op, ","))
                                t.Insert(j + 1, New Token(TokKind.Str, typ))
                                t(i) = New Token(TokKind.Ident, "tsql_cast")
                                Exit For
                            End If
                        Next
                    Case "CONVERT", "TRY_CONVERT"
                        Dim args = SplitCommas(t, i + 2, close)
                        If args.Count >= 2 Then
                            Dim n = args(0).Count
                            Dim typ = TypeText(args(0))
                            t.RemoveRange(i + 2, n)
                            t.Insert(i + 2, New Token(TokKind.Str, typ))
                            t(i) = New Token(TokKind.Ident, "tsql_convert")
                        End If
                    Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                        If i + 2 < t.Count AndAlso t(i + 2).IsName Then t(i + 2) = New Token(TokKind.Str, t(i + 2).Text.ToLowerInvariant())
                    ' OBJECT_ID gives 1 here when a table, view or procedure of that name exists
                    ' and NULL otherwise, not the object's id as in SQL Server; an object type
                    ' argument is ignored, and only a dbo. prefix is stripped.
                    Case "OBJECT_ID"
                        If i + 2 < t.Count AndAlso t(i + 2).Kind = TokKind.Str Then
                            Dim nm = t(i + 2).Text.Replace("[", "").Replace("]", "")
                            If nm.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then nm = nm.Substring(4)
                            nm = nm.Replace("'", "''")
                            t.RemoveRange(i, close - i + 1)
                            t.Insert(i, New Token(TokKind.Raw, $"(SELECT 1 FROM sqlite_master WHERE name = '{nm}' COLLATE NOCASE UNION ALL SELECT 1 FROM __tsql_procs WHERE name = '{nm}' LIMIT 1)"))
                        End If
                End Select
            End If
            i += 1
        End While
    End Sub
End Class
