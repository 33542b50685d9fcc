' Stand-in for SQL Server: each catalog (Initial Catalog) is one SQLite file in the data folder,
' made from its T-SQL script the first time it is asked for; the other catalogs are attached
' under their own names so that three-part names reach them.
Imports System.IO
Imports Microsoft.Data.Sqlite

Public Module Settings
    Public Port As Integer = 1433
    Public User As String = "sa"
    Public Password As String = ""
End Module

Public Module Catalogs
    Public DataDir As String = "."
    Public ReadOnly Scripts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _lock As New Object
    Private ReadOnly _creating As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Function FileOf(name As String) As String
        Return Path.Combine(DataDir, name & ".db")
    End Function

    ''' <summary>Names of the catalogs that exist as files, plus the configured ones.</summary>
    Public Function KnownNames() As List(Of String)
        Dim names As New List(Of String)(Scripts.Keys)
        For Each f In Directory.GetFiles(DataDir, "*.db")
            Dim n = Path.GetFileNameWithoutExtension(f)
            If Not names.Contains(n, StringComparer.OrdinalIgnoreCase) Then names.Add(n)
        Next
        Return names
    End Function

    ''' <summary>Makes sure the catalog's file exists (running its script the first time); returns its name as configured.</summary>
    Public Function Ensure(name As String) As String
        SyncLock _lock
            Dim canonical = KnownNames().FirstOrDefault(Function(n) n.Equals(name, StringComparison.OrdinalIgnoreCase))
            If canonical Is Nothing Then canonical = name
            If File.Exists(FileOf(canonical)) OrElse _creating.Contains(canonical) Then Return canonical
            ' An unknown catalog ends in error 4060, the number SQL Server gives. master, however,
            ' is made here with only the helper tables, without the system views that SQL Server's
            ' master holds.
            If Not Scripts.ContainsKey(canonical) AndAlso Not canonical.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlServerError(4060, 11, $"Cannot open database ""{name}"" requested by the login. The login failed.")
            End If
            _creating.Add(canonical)
            Try
                For Each other In Scripts.Keys.ToList()
                    If Not File.Exists(FileOf(other)) AndAlso Not _creating.Contains(other) Then Ensure(other)
                Next
                Create(canonical)
            Finally
                _creating.Remove(canonical)
            End Try
            Return canonical
        End SyncLock
    End Function

    Private Sub Create(name As String)
        Dim target = FileOf(name)
        Dim tmp = target & ".new"
        If File.Exists(tmp) Then File.Delete(tmp)
        Console.WriteLine($"creating catalog {name}")
        Using s As New DbSession(name, tmp)
            s.Exec("PRAGMA journal_mode=DELETE")
            s.Exec("CREATE TABLE __tsql_columns (tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, decl TEXT)")
            s.Exec("CREATE TABLE __tsql_procs (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)")
            s.Exec("CREATE TABLE __tsql_views (name TEXT PRIMARY KEY COLLATE NOCASE, sql TEXT)")
            Dim script As String = Nothing
            If Scripts.TryGetValue(name, script) Then
                s.Exec("BEGIN")
                Dim n = 0
                For Each batch In SplitGo(File.ReadAllText(script))
                    n += 1
                    Try
                        ' A failing batch is logged and skipped. The commit that follows still
                        ' keeps the batches that succeeded.
                        s.RunBatch(batch, Nothing, Sub(o) Return)
                    Catch ex As SqlServerError
                        Console.Error.WriteLine($"{Path.GetFileName(script)} batch {n}: error {ex.Number}: {ex.Message}")
                    End Try
                Next
                s.Exec("COMMIT")
            End If
        End Using
        SqliteConnection.ClearAllPools()
        File.Move(tmp, target)
        Using c As New SqliteConnection($"Data Source={target};Pooling=False")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=WAL"
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Opens the catalog's file with the T-SQL functions, the other catalogs attached and its cross-catalog views.</summary>
    Public Function Open(name As String, file As String) As SqliteConnection
        Dim c As New SqliteConnection($"Data Source={file};Pooling=False;Default Timeout=30")
        c.Open()
        SqlFunctions.Register(c)
        Using cmd = c.CreateCommand()
            For Each other In KnownNames()
                If other.Equals(name, StringComparison.OrdinalIgnoreCase) OrElse Not IO.File.Exists(FileOf(other)) Then Continue For
                ' Every other catalog's file is attached to each connection. No login rights are
                ' checked per catalog, whereas SQL Server refuses a database that the login may
                ' not use.
                cmd.CommandText = $"ATTACH DATABASE '{FileOf(other).Replace("'", "''")}' AS ""{other}"""
                cmd.ExecuteNonQuery()
            Next
            Dim views As New List(Of String)
            Try
                cmd.CommandText = "SELECT sql FROM main.__tsql_views"
                Using r = cmd.ExecuteReader()
                    While r.Read() : views.Add(r.GetString(0)) : End While
                End Using
            Catch ex As SqliteException
            End Try
            For Each v In views
                Try
                    cmd.CommandText = v
                    cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Console.Error.WriteLine($"view of {name}: {ex.Message}")
                End Try
            Next
        End Using
        Return c
    End Function
End Module

''' <summary>Declared column types of the tables and views a connection sees.</summary>
Public Class SchemaInfo
    ' schema (main or attached name) -> table -> column -> declared T-SQL type
    Public ReadOnly Tables As New Dictionary(Of String, Dictionary(Of String, Dictionary(Of String, String)))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _byColumn As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(c As SqliteConnection)
        Dim schemas As New List(Of String)
        Using cmd = c.CreateCommand()
            cmd.CommandText = "PRAGMA database_list"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    If r.GetString(1) <> "temp" Then schemas.Add(r.GetString(1))
                End While
            End Using
            For Each s In schemas
                Dim tmap As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
                Tables(s) = tmap
                cmd.CommandText = $"SELECT m.name, p.name, p.type FROM ""{s}"".sqlite_master m JOIN pragma_table_info(m.name, '{s}') p WHERE m.type IN ('table','view') AND m.name NOT LIKE '__tsql%'"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim tn = r.GetString(0)
                        If Not tmap.ContainsKey(tn) Then tmap(tn) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        tmap(tn)(r.GetString(1)) = If(r.IsDBNull(2), "", r.GetString(2))
                    End While
                End Using
                Try
                    cmd.CommandText = $"SELECT tbl, col, decl FROM ""{s}"".__tsql_columns"
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim cols As Dictionary(Of String, String) = Nothing
                            If Not tmap.TryGetValue(r.GetString(0), cols) Then
                                cols = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                                tmap(r.GetString(0)) = cols
                            End If
                            cols(r.GetString(1)) = r.GetString(2)
                        End While
                    End Using
                Catch ex As SqliteException
                End Try
            Next
        End Using
        Dim mainMap As Dictionary(Of String, Dictionary(Of String, String)) = Nothing
        If Tables.TryGetValue("main", mainMap) Then MainObjects.UnionWith(mainMap.Keys)
        Using cmd = c.CreateCommand()
            Try
                cmd.CommandText = "SELECT name FROM main.__tsql_views"
                Using r = cmd.ExecuteReader()
                    While r.Read() : MainObjects.Add(r.GetString(0)) : End While
                End Using
            Catch ex As SqliteException
            End Try
        End Using
        ' views take the declared types of the columns they show
        For Each s In Tables.Values
            For Each cols In s.Values
                For Each k In cols.Keys.ToList()
                    ' A column whose declared type ColumnInfo.FromDecl can't read takes the first
                    ' readable type of a same-named column elsewhere in its schema. SQL Server
                    ' instead gives a view column the type of the expression behind it.
                    If ColumnInfo.FromDecl(cols(k)) Is Nothing Then
                        Dim d = DeclByColumnIn(s, k)
                        If d IsNot Nothing Then cols(k) = d
                    End If
                Next
            Next
        Next
        Dim main As Dictionary(Of String, Dictionary(Of String, String)) = Nothing
        For Each s In Tables
            For Each cols In s.Value.Values
                For Each kv In cols
                    Dim fam = ColumnInfo.Family(kv.Value)
                    If fam Is Nothing Then Continue For
                    Dim prev As String = Nothing
                    If Not _byColumn.TryGetValue(kv.Key, prev) Then
                        _byColumn(kv.Key) = kv.Value
                    ElseIf prev IsNot Nothing AndAlso ColumnInfo.Family(prev) <> fam Then
                        _byColumn(kv.Key) = Nothing
                    End If
                Next
            Next
        Next
    End Sub

    Private Shared Function DeclByColumnIn(s As Dictionary(Of String, Dictionary(Of String, String)), col As String) As String
        For Each cols In s.Values
            Dim d As String = Nothing
            If cols.TryGetValue(col, d) AndAlso ColumnInfo.FromDecl(d) IsNot Nothing Then Return d
        Next
        Return Nothing
    End Function

    ''' <summary>Tables and views of the session's own catalog, its cross-catalog views included.</summary>
    Public ReadOnly MainObjects As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Function DeclOf(schema As String, table As String, col As String) As String
        Dim s As Dictionary(Of String, Dictionary(Of String, String)) = Nothing
        Dim cols As Dictionary(Of String, String) = Nothing
        Dim d As String = Nothing
        If Tables.TryGetValue(If(schema, "main"), s) AndAlso s.TryGetValue(table, cols) AndAlso cols.TryGetValue(col, d) Then Return d
        Return Nothing
    End Function

    Public Function DeclByColumn(col As String) As String
        Dim d As String = Nothing
        _byColumn.TryGetValue(col, d)
        Return d
    End Function

    Public Function FamilyByColumn(col As String) As String
        Return ColumnInfo.Family(DeclByColumn(col))
    End Function

    Public Function FamilyOf(table As String, col As String) As String
        If table IsNot Nothing Then
            For Each s In Tables.Values
                Dim cols As Dictionary(Of String, String) = Nothing
                Dim d As String = Nothing
                If s.TryGetValue(table, cols) AndAlso cols.TryGetValue(col, d) Then Return ColumnInfo.Family(d)
            Next
        End If
        Return FamilyByColumn(col)
    End Function
End Class
